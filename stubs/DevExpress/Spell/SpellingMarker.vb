' Stand-in for DevExpress XtraSpellChecker: checking as you type, a red wavy line painted under each misspelt word an editor shows.
Namespace DevExpress.XtraSpellChecker

    Friend Class SpellingMarker
        Inherits NativeWindow

        Private Const WM_PAINT As Integer = &HF
        Private Checker As SpellChecker
        ' The text box the editor shows its text in (the editor itself or one of its child controls).
        Private Box As TextBoxBase

        Friend Shared Function Attach(ByVal checker As SpellChecker, ByVal editor As Control) As SpellingMarker
            Dim box As TextBoxBase = FindBox(editor)
            If box Is Nothing Then Return Nothing
            Dim marker As New SpellingMarker With {.Checker = checker, .Box = box}
            AddHandler box.HandleCreated, AddressOf marker.BoxHandleCreated
            AddHandler box.HandleDestroyed, AddressOf marker.BoxHandleDestroyed
            AddHandler box.TextChanged, AddressOf marker.BoxTextChanged
            If box.IsHandleCreated Then marker.BoxHandleCreated(box, EventArgs.Empty)
            Return marker
        End Function

        Private Shared Function FindBox(ByVal control As Control) As TextBoxBase
            If TypeOf control Is TextBoxBase Then Return DirectCast(control, TextBoxBase)
            For Each child As Control In control.Controls
                Dim box As TextBoxBase = FindBox(child)
                If box IsNot Nothing Then Return box
            Next
            Return Nothing
        End Function

        Friend Sub Detach()
            RemoveHandler Box.HandleCreated, AddressOf BoxHandleCreated
            RemoveHandler Box.HandleDestroyed, AddressOf BoxHandleDestroyed
            RemoveHandler Box.TextChanged, AddressOf BoxTextChanged
            ReleaseHandle()
            Box.Invalidate()
        End Sub

        Private Sub BoxHandleCreated(ByVal sender As Object, ByVal e As EventArgs)
            AssignHandle(Box.Handle)
            Box.Invalidate()
        End Sub

        Private Sub BoxHandleDestroyed(ByVal sender As Object, ByVal e As EventArgs)
            ReleaseHandle()
        End Sub

        ' A change can make words on other lines right or wrong (or move them): the box is painted anew.
        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Box.Invalidate()
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso Box.TextLength > 0 Then
                Try
                    PaintMarks()
                Catch ex As Exception
                End Try
            End If
        End Sub

        ' Draws the marks of the words in the part of the text the box shows.
        Private Sub PaintMarks()
            Dim text As String = Box.Text
            Dim size As Size = Box.ClientSize
            Dim first As Integer = Box.GetCharIndexFromPosition(Point.Empty)
            Dim last As Integer = Math.Min(text.Length, Box.GetCharIndexFromPosition(New Point(size.Width, size.Height)) + 1)
            Using g As Graphics = Box.CreateGraphics(), pen As New Pen(Color.Red)
                For Each found As SpellingError In Checker.FindErrors(text, first, last)
                    Dim start As Point = Box.GetPositionFromCharIndex(found.Start)
                    Dim lastChar As Point = Box.GetPositionFromCharIndex(found.Start + found.Length - 1)
                    Dim after As Point = Box.GetPositionFromCharIndex(found.Start + found.Length)
                    Dim right As Integer = after.X
                    ' At the end of a line the word's last letter is taken as wide as its average letter.
                    If found.Start + found.Length >= text.Length OrElse after.Y <> lastChar.Y OrElse right <= lastChar.X Then
                        right = lastChar.X + Math.Max(4, (lastChar.X - start.X) \ Math.Max(1, found.Length - 1))
                    End If
                    Dim line As Integer = Box.GetLineFromCharIndex(found.Start)
                    Dim nextLine As Integer = Box.GetFirstCharIndexFromLine(line + 1)
                    Dim bottom As Integer = If(nextLine > found.Start, Box.GetPositionFromCharIndex(nextLine).Y, start.Y + Box.Font.Height + 2)
                    Dim y As Integer = bottom - 3
                    If y < 0 OrElse start.Y > size.Height Then Continue For
                    Dim points As New List(Of Point)
                    For x As Integer = start.X To right Step 2
                        points.Add(New Point(x, If((x - start.X) Mod 4 = 0, y + 1, y - 1)))
                    Next
                    If points.Count > 1 Then g.DrawLines(pen, points.ToArray())
                Next
            End Using
        End Sub
    End Class

End Namespace
