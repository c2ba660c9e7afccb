' Stand-in for System.Speech Recognition: the rule model that SRGS documents and GrammarBuilder grammars become, the matcher that finds the first whole match of an utterance, and the evaluation of the semantic tags along that match.
Namespace System.Speech.Recognition

    Friend MustInherit Class RuleNode
    End Class

    ''' <summary>Words that must follow each other.</summary>
    Friend Class TokenNode
        Inherits RuleNode
        Public ReadOnly Words As String()

        Public Sub New(ByVal words As String())
            Me.Words = words
        End Sub
    End Class

    Friend Class SequenceNode
        Inherits RuleNode
        Public ReadOnly Items As New List(Of RuleNode)
    End Class

    Friend Class OneOfNode
        Inherits RuleNode
        Public ReadOnly Items As New List(Of RuleNode)
    End Class

    ''' <summary>An item said Min to Max times.</summary>
    Friend Class RepeatNode
        Inherits RuleNode
        Public ReadOnly Body As RuleNode
        Public ReadOnly Min As Integer
        Public ReadOnly Max As Integer

        Public Sub New(ByVal body As RuleNode, ByVal min As Integer, ByVal max As Integer)
            Me.Body = body
            Me.Min = min
            Me.Max = max
        End Sub
    End Class

    Friend Class RuleRefNode
        Inherits RuleNode
        Public ReadOnly RuleId As String

        Public Sub New(ByVal ruleId As String)
            Me.RuleId = ruleId
        End Sub
    End Class

    ''' <summary>
    ''' A semantic tag. The subset of SISR read here is a list of assignments
    ''' <c>out = V;</c> or <c>out.Key = V;</c>, where V is a string literal, <c>rules.RuleId</c> or
    ''' <c>rules.latest()</c>.
    ''' </summary>
    Friend Class TagNode
        Inherits RuleNode
        Public ReadOnly Statements As New List(Of TagStatement)

        Private Shared ReadOnly StatementPattern As New Regex(
            "\G\s*out(?:\.(?<key>\w+))?\s*=\s*(?:""(?<lit>[^""]*)""|'(?<lit>[^']*)'|rules\.(?<latest>latest)\(\)|rules\.(?<rule>\w+))\s*(?:;|$)")

        Public Sub New(ByVal script As String)
            Dim position As Integer = 0
            Do
                Dim m As Match = StatementPattern.Match(script, position)
                If Not m.Success OrElse m.Length = 0 Then Exit Do
                Dim statement As New TagStatement
                If m.Groups("key").Success Then statement.Key = m.Groups("key").Value
                If m.Groups("lit").Success Then
                    statement.Literal = m.Groups("lit").Value
                ElseIf m.Groups("latest").Success Then
                    statement.IsLatest = True
                Else
                    statement.RuleId = m.Groups("rule").Value
                End If
                Statements.Add(statement)
                position = m.Index + m.Length
            Loop
            If script.Substring(position).Trim() <> "" Then
                Throw New FormatException("Unsupported semantic tag: " & script.Trim())
            End If
        End Sub
    End Class

    Friend Class TagStatement
        ''' <summary>The property of out that is set, or Nothing for out itself.</summary>
        Public Key As String
        Public Literal As String
        Public RuleId As String
        Public IsLatest As Boolean
    End Class

    Friend Enum TraceKind
        Token
        Tag
        Enter
        Leave
    End Enum

    ''' <summary>One step of a match path, linked back to the step before it.</summary>
    Friend Class TraceStep
        Public ReadOnly Previous As TraceStep
        Public ReadOnly Kind As TraceKind
        Public ReadOnly Text As String
        Public ReadOnly Tag As TagNode

        Public Sub New(ByVal previous As TraceStep, ByVal kind As TraceKind, ByVal text As String, Optional ByVal tag As TagNode = Nothing)
            Me.Previous = previous
            Me.Kind = kind
            Me.Text = text
            Me.Tag = tag
        End Sub
    End Class

    ''' <summary>The value of a rule while its tags run: out, the values of the rules it referenced, and its words.</summary>
    Friend Class SemanticFrame
        Public RuleId As String
        Public Out As Object
        Public Assigned As Boolean
        Public Latest As Object
        Public ReadOnly Rules As New Dictionary(Of String, Object)
        Public ReadOnly Text As New List(Of String)
    End Class

    ''' <summary>
    ''' Finds the first path (in document order, repeats greedy) through a rule set that takes up
    ''' every word of the utterance, and evaluates its tags.
    ''' </summary>
    Friend Class RuleMatcher
        Private ReadOnly rules As Dictionary(Of String, RuleNode)
        Private words As String()

        Public Sub New(ByVal rules As Dictionary(Of String, RuleNode))
            Me.rules = rules
        End Sub

        ''' <summary>Returns the frame of the root rule, or Nothing when the words are no whole match.</summary>
        Public Function Match(ByVal rootId As String, ByVal words As String()) As SemanticFrame
            Me.words = words
            Dim found As TraceStep = Nothing
            Dim matched As Boolean = MatchNode(New RuleRefNode(rootId), 0, Nothing,
                Function(position As Integer, trace As TraceStep) As Boolean
                    If position <> words.Length Then Return False
                    found = trace
                    Return True
                End Function)
            If Not matched Then Return Nothing
            Return Evaluate(found)
        End Function

        Private Function MatchNode(ByVal node As RuleNode, ByVal position As Integer, ByVal trace As TraceStep, ByVal continuation As Func(Of Integer, TraceStep, Boolean)) As Boolean
            If TypeOf node Is TokenNode Then
                Dim tokens As String() = DirectCast(node, TokenNode).Words
                If position + tokens.Length > words.Length Then Return False
                For i As Integer = 0 To tokens.Length - 1
                    If Not String.Equals(tokens(i), words(position + i), StringComparison.OrdinalIgnoreCase) Then Return False
                    trace = New TraceStep(trace, TraceKind.Token, tokens(i))
                Next
                Return continuation(position + tokens.Length, trace)
            ElseIf TypeOf node Is SequenceNode Then
                Return MatchSequence(DirectCast(node, SequenceNode).Items, 0, position, trace, continuation)
            ElseIf TypeOf node Is OneOfNode Then
                For Each alternative As RuleNode In DirectCast(node, OneOfNode).Items
                    If MatchNode(alternative, position, trace, continuation) Then Return True
                Next
                Return False
            ElseIf TypeOf node Is RepeatNode Then
                Return MatchRepeat(DirectCast(node, RepeatNode), 0, position, trace, continuation)
            ElseIf TypeOf node Is RuleRefNode Then
                Dim ruleId As String = DirectCast(node, RuleRefNode).RuleId
                Return MatchNode(rules(ruleId), position, New TraceStep(trace, TraceKind.Enter, ruleId),
                    Function(p As Integer, t As TraceStep) continuation(p, New TraceStep(t, TraceKind.Leave, ruleId)))
            Else
                Return continuation(position, New TraceStep(trace, TraceKind.Tag, Nothing, DirectCast(node, TagNode)))
            End If
        End Function

        Private Function MatchSequence(ByVal items As List(Of RuleNode), ByVal index As Integer, ByVal position As Integer, ByVal trace As TraceStep, ByVal continuation As Func(Of Integer, TraceStep, Boolean)) As Boolean
            If index = items.Count Then Return continuation(position, trace)
            Return MatchNode(items(index), position, trace,
                Function(p As Integer, t As TraceStep) MatchSequence(items, index + 1, p, t, continuation))
        End Function

        ''' <summary>Takes as many repetitions as fit first. A repetition past the minimum must take a word.</summary>
        Private Function MatchRepeat(ByVal node As RepeatNode, ByVal count As Integer, ByVal position As Integer, ByVal trace As TraceStep, ByVal continuation As Func(Of Integer, TraceStep, Boolean)) As Boolean
            If count < node.Max AndAlso MatchNode(node.Body, position, trace,
                    Function(p As Integer, t As TraceStep) (p > position OrElse count < node.Min) AndAlso MatchRepeat(node, count + 1, p, t, continuation)) Then
                Return True
            End If
            Return count >= node.Min AndAlso continuation(position, trace)
        End Function

        ''' <summary>Runs the tags of the path in order, each against the rule it stands in.</summary>
        Private Shared Function Evaluate(ByVal last As TraceStep) As SemanticFrame
            Dim steps As New List(Of TraceStep)
            While last IsNot Nothing
                steps.Add(last)
                last = last.Previous
            End While
            steps.Reverse()
            Dim frames As New Stack(Of SemanticFrame)
            Dim root As SemanticFrame = Nothing
            frames.Push(New SemanticFrame)
            For Each pathStep As TraceStep In steps
                Select Case pathStep.Kind
                    Case TraceKind.Enter
                        frames.Push(New SemanticFrame With {.RuleId = pathStep.Text})
                    Case TraceKind.Token
                        frames.Peek().Text.Add(pathStep.Text)
                    Case TraceKind.Tag
                        For Each statement As TagStatement In pathStep.Tag.Statements
                            Execute(frames.Peek(), statement)
                        Next
                    Case TraceKind.Leave
                        root = frames.Pop()
                        ' A rule whose tags never set out has the words it matched as its value.
                        Dim value As Object = If(root.Assigned, root.Out, String.Join(" ", root.Text))
                        Dim parent As SemanticFrame = frames.Peek()
                        parent.Rules(root.RuleId) = value
                        parent.Latest = value
                        parent.Text.AddRange(root.Text)
                End Select
            Next
            Return root
        End Function

        Private Shared Sub Execute(ByVal frame As SemanticFrame, ByVal statement As TagStatement)
            Dim value As Object = Nothing
            If statement.IsLatest Then
                value = frame.Latest
            ElseIf statement.RuleId IsNot Nothing Then
                frame.Rules.TryGetValue(statement.RuleId, value)
            Else
                value = statement.Literal
            End If
            If statement.Key Is Nothing Then
                frame.Out = value
            Else
                Dim properties As Dictionary(Of String, Object) = TryCast(frame.Out, Dictionary(Of String, Object))
                If properties Is Nothing Then
                    properties = New Dictionary(Of String, Object)
                    frame.Out = properties
                End If
                properties(statement.Key) = value
            End If
            frame.Assigned = True
        End Sub
    End Class

End Namespace
