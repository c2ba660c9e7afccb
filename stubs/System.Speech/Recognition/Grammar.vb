' Stand-in for System.Speech Recognition: Grammar (from an SRGS document or a GrammarBuilder), DictationGrammar, GrammarBuilder and Choices.
Namespace System.Speech.Recognition

    Public Class Grammar
        Friend ReadOnly Rules As Dictionary(Of String, RuleNode)
        Friend ReadOnly Culture As CultureInfo
        Private ReadOnly root As String = ""

        Public Sub New(ByVal srgsDocument As SrgsGrammar.SrgsDocument)
            Rules = srgsDocument.Rules
            Culture = srgsDocument.Culture
            root = srgsDocument.RootRule
        End Sub

        Public Sub New(ByVal builder As GrammarBuilder)
            Rules = New Dictionary(Of String, RuleNode) From {{root, builder.Sequence}}
        End Sub

        Friend Sub New()
        End Sub

        Public Property Enabled As Boolean = True
        Public Property Name As String = ""
        Public Property Weight As Single = 1.0F

        ''' <summary>The id of the root rule; "" for grammars not read from an SRGS document.</summary>
        Public ReadOnly Property RuleName As String
            Get
                Return root
            End Get
        End Property

        ''' <summary>The frame of the root rule when the words are a whole match, else Nothing.</summary>
        Friend Function Match(ByVal words As String()) As SemanticFrame
            Return New RuleMatcher(Rules).Match(root, words)
        End Function
    End Class

    ''' <summary>Free dictation: takes any phrase.</summary>
    Public Class DictationGrammar
        Inherits Grammar

        Public Sub New(ByVal topic As String)
        End Sub
    End Class

    Public Class GrammarBuilder
        Friend ReadOnly Sequence As New SequenceNode

        ''' <summary>Appends the builder, said minRepeat to maxRepeat times.</summary>
        Public Sub Append(ByVal builder As GrammarBuilder, ByVal minRepeat As Integer, ByVal maxRepeat As Integer)
            Sequence.Items.Add(New RepeatNode(builder.Sequence, minRepeat, maxRepeat))
        End Sub

        Public Shared Widening Operator CType(ByVal alternateChoices As Choices) As GrammarBuilder
            Dim builder As New GrammarBuilder
            builder.Sequence.Items.Add(alternateChoices.Alternatives)
            Return builder
        End Operator
    End Class

    Public Class Choices
        Friend ReadOnly Alternatives As New OneOfNode

        ''' <summary>Adds each phrase as one alternative.</summary>
        Public Sub Add(ByVal ParamArray phrases As String())
            For Each phrase As String In phrases
                Alternatives.Items.Add(New TokenNode(phrase.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)))
            Next
        End Sub
    End Class

End Namespace
