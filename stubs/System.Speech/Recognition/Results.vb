' Stand-in for System.Speech Recognition: recognition results (phrase, words, semantics, alternates) and the recognizer's description.
Namespace System.Speech.Recognition

    Public Class RecognizedPhrase
        Private ReadOnly phraseText As String
        Private ReadOnly phraseWords As ReadOnlyCollection(Of RecognizedWordUnit)
        Private ReadOnly phraseConfidence As Single
        Private ReadOnly phraseGrammar As Grammar
        Private ReadOnly phraseSemantics As SemanticValue

        Friend Sub New(ByVal words As IEnumerable(Of String), ByVal confidence As Single, ByVal grammar As Grammar, ByVal semantics As SemanticValue)
            ' Text is the words joined by single spaces, so ["call", "home"] gives "call home";
            ' System.Speech gives the normalized display form here, which can differ from the
            ' words spoken.
            phraseText = String.Join(" ", words)
            phraseWords = New ReadOnlyCollection(Of RecognizedWordUnit)(words.Select(Function(w) New RecognizedWordUnit(w)).ToList())
            phraseConfidence = confidence
            phraseGrammar = grammar
            phraseSemantics = semantics
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return phraseText
            End Get
        End Property

        Public ReadOnly Property Words As ReadOnlyCollection(Of RecognizedWordUnit)
            Get
                Return phraseWords
            End Get
        End Property

        Public ReadOnly Property Confidence As Single
            Get
                Return phraseConfidence
            End Get
        End Property

        Public ReadOnly Property Grammar As Grammar
            Get
                Return phraseGrammar
            End Get
        End Property

        Public ReadOnly Property Semantics As SemanticValue
            Get
                Return phraseSemantics
            End Get
        End Property

        ''' <summary>Always empty: with no sound there are no words that sound alike.</summary>
        Public ReadOnly Property Homophones As New ReadOnlyCollection(Of RecognizedPhrase)(New List(Of RecognizedPhrase))

        ''' <summary>Always empty: the words are not normalized.</summary>
        Public ReadOnly Property ReplacementWordUnits As New Collection(Of ReplacementText)
    End Class

    Public Class RecognitionResult
        Inherits RecognizedPhrase
        Private ReadOnly resultAlternates As ReadOnlyCollection(Of RecognizedPhrase)

        Friend Sub New(ByVal words As IEnumerable(Of String), ByVal confidence As Single, ByVal grammar As Grammar, ByVal semantics As SemanticValue)
            MyBase.New(words, confidence, grammar, semantics)
            ' The phrase itself is the only reading.
            resultAlternates = New ReadOnlyCollection(Of RecognizedPhrase)(New List(Of RecognizedPhrase) From {New RecognizedPhrase(words, confidence, grammar, semantics)})
        End Sub

        Public ReadOnly Property Alternates As ReadOnlyCollection(Of RecognizedPhrase)
            Get
                Return resultAlternates
            End Get
        End Property
    End Class

    Public Class RecognizedWordUnit
        Private ReadOnly wordText As String

        Friend Sub New(ByVal text As String)
            ' A word unit carries only its text here; in System.Speech it also has its own lexical
            ' form, pronunciation and confidence.
            wordText = text
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return wordText
            End Get
        End Property
    End Class

    Public Class ReplacementText
        Private ReadOnly replacement As String

        Friend Sub New(ByVal text As String)
            replacement = text
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return replacement
            End Get
        End Property
    End Class

    ''' <summary>A semantic value and the named values under it, in the order the tags set them.</summary>
    Public NotInheritable Class SemanticValue
        Implements IEnumerable(Of KeyValuePair(Of String, SemanticValue))

        Private ReadOnly ownValue As Object
        Private ReadOnly semanticConfidence As Single
        Private ReadOnly children As New Dictionary(Of String, SemanticValue)

        Friend Sub New(ByVal value As Object, ByVal confidence As Single)
            ownValue = value
            semanticConfidence = confidence
        End Sub

        ''' <summary>Builds the value of an evaluated out: an object's properties become the named values.</summary>
        Friend Shared Function FromOut(ByVal out As Object, ByVal confidence As Single) As SemanticValue
            Dim properties As Dictionary(Of String, Object) = TryCast(out, Dictionary(Of String, Object))
            If properties Is Nothing Then Return New SemanticValue(out, confidence)
            Dim result As New SemanticValue(Nothing, confidence)
            For Each pair As KeyValuePair(Of String, Object) In properties
                ' Nested property dictionaries become nested values, and every level gets the same
                ' confidence as the whole result rather than one of its own.
                result.children.Add(pair.Key, FromOut(pair.Value, confidence))
            Next
            Return result
        End Function

        Public ReadOnly Property Value As Object
            Get
                Return ownValue
            End Get
        End Property

        Public ReadOnly Property Confidence As Single
            Get
                Return semanticConfidence
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return children.Count
            End Get
        End Property

        ''' <summary>Throws KeyNotFoundException for a key the tags did not set.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As SemanticValue
            Get
                Return children(key)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of KeyValuePair(Of String, SemanticValue)) Implements IEnumerable(Of KeyValuePair(Of String, SemanticValue)).GetEnumerator
            Return children.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class RecognizerInfo
        ''' <summary>The stand-in recognizes US English.</summary>
        Public ReadOnly Property Culture As CultureInfo = CultureInfo.GetCultureInfo("en-US")

        Friend Sub New()
        End Sub
    End Class

End Namespace
