' Stand-in for System.Speech Recognition.SrgsGrammar: SrgsDocument, which reads an SRGS 1.0 XML grammar file (rules, item with repeat, one-of, local ruleref, tag).
Namespace System.Speech.Recognition.SrgsGrammar

    Public Class SrgsDocument
        Friend ReadOnly Rules As New Dictionary(Of String, RuleNode)
        Friend ReadOnly RootRule As String
        Friend ReadOnly Culture As CultureInfo

        Public Sub New(ByVal path As String)
            Dim grammar As XElement = XDocument.Load(path).Root
            If grammar.Name.LocalName <> "grammar" Then Throw New FormatException("The root element of an SRGS document must be grammar: " & path)
            Dim lang As XAttribute = grammar.Attribute(XNamespace.Xml + "lang")
            If lang IsNot Nothing Then Culture = CultureInfo.GetCultureInfo(lang.Value)
            Dim references As New List(Of String)
            For Each rule As XElement In grammar.Elements().Where(Function(e) e.Name.LocalName = "rule")
                Rules.Add(CStr(rule.Attribute("id")), ReadChildren(rule, references))
            Next
            RootRule = CStr(grammar.Attribute("root"))
            If RootRule Is Nothing OrElse Not Rules.ContainsKey(RootRule) Then Throw New FormatException("The root rule of the SRGS document is not defined: " & path)
            For Each reference As String In references
                If Not Rules.ContainsKey(reference) Then Throw New FormatException("A ruleref names an undefined rule: #" & reference)
            Next
        End Sub

        ''' <summary>The content of a rule or item: words, items, one-of lists, rule references and tags in order.</summary>
        Private Shared Function ReadChildren(ByVal parent As XElement, ByVal references As List(Of String)) As SequenceNode
            Dim sequence As New SequenceNode
            For Each node As XNode In parent.Nodes()
                If TypeOf node Is XText Then
                    Dim words As String() = DirectCast(node, XText).Value.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                    If words.Length > 0 Then sequence.Items.Add(New TokenNode(words))
                ElseIf TypeOf node Is XElement Then
                    Dim element As XElement = DirectCast(node, XElement)
                    Select Case element.Name.LocalName
                        Case "item"
                            sequence.Items.Add(ReadItem(element, references))
                        Case "one-of"
                            Dim choices As New OneOfNode
                            For Each item As XElement In element.Elements().Where(Function(e) e.Name.LocalName = "item")
                                choices.Items.Add(ReadItem(item, references))
                            Next
                            sequence.Items.Add(choices)
                        Case "ruleref"
                            Dim uri As String = CStr(element.Attribute("uri"))
                            ' This stub throws NotSupportedException for a ruleref to a rule in
                            ' another file, and for a special ruleref such as GARBAGE, which has
                            ' no uri; System.Speech accepts both.
                            If uri Is Nothing OrElse Not uri.StartsWith("#") Then Throw New NotSupportedException("Only rule references to rules of the same document are read: " & element.ToString())
                            references.Add(uri.Substring(1))
                            sequence.Items.Add(New RuleRefNode(uri.Substring(1)))
                        Case "tag"
                            sequence.Items.Add(New TagNode(element.Value))
                        Case "token"
                            sequence.Items.Add(New TokenNode(element.Value.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)))
                        Case "example", "meta", "metadata", "lexicon"
                        Case Else
                            Throw New NotSupportedException("SRGS element not read: " & element.Name.LocalName)
                    End Select
                End If
            Next
            Return sequence
        End Function

        ''' <summary>An item, with its repeat attribute: "n", "n-m" or "n-".</summary>
        Private Shared Function ReadItem(ByVal item As XElement, ByVal references As List(Of String)) As RuleNode
            Dim body As SequenceNode = ReadChildren(item, references)
            Dim repeat As String = CStr(item.Attribute("repeat"))
            If repeat Is Nothing Then Return body
            Dim bounds As String() = repeat.Split("-"c)
            Dim min As Integer = Integer.Parse(bounds(0), CultureInfo.InvariantCulture)
            Dim max As Integer = min
            If bounds.Length > 1 Then max = If(bounds(1).Trim() = "", Integer.MaxValue, Integer.Parse(bounds(1), CultureInfo.InvariantCulture))
            Return New RepeatNode(body, min, max)
        End Function
    End Class

End Namespace
