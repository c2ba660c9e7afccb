' Stand-in for DevExpress XtraRichEdit: the style dialog that ShowEditStyleFormCommand opens (font name, size, bold, italic, colour).
Namespace DevExpress.XtraRichEdit.Commands

    ''' <summary>
    ''' Unlike the DevExpress Modify Style dialog, which also reaches paragraph settings such as
    ''' alignment, indents and line spacing, this dialog offers no paragraph settings at all.
    ''' </summary>
    Friend Class EditStyleForm
        Inherits Form

        Private ReadOnly style As API.Native.ParagraphStyle
        Private ReadOnly ComboFont As New ComboBox With {.Location = New Point(90, 44), .Size = New Size(220, 24), .DropDownStyle = ComboBoxStyle.DropDown}
        Private ReadOnly SpinSize As New NumericUpDown With {.Location = New Point(90, 76), .Size = New Size(80, 24), .Minimum = 1, .Maximum = 1638, .DecimalPlaces = 1, .Increment = 0.5D}
        Private ReadOnly CheckBold As New CheckBox With {.Location = New Point(90, 108), .Size = New Size(100, 24), .Text = "Bold"}
        Private ReadOnly CheckItalic As New CheckBox With {.Location = New Point(200, 108), .Size = New Size(100, 24), .Text = "Italic"}
        Private ReadOnly ButtonColor As New Button With {.Location = New Point(90, 140), .Size = New Size(100, 26), .Text = "Colour..."}
        Private ReadOnly PanelColor As New Panel With {.Location = New Point(200, 142), .Size = New Size(40, 22), .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly LabelSample As New Label With {.Location = New Point(12, 176), .Size = New Size(300, 50), .Text = "AaBbCc 123", .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleCenter}
        Private colorValue As Color

        Public Sub New(ByVal style As API.Native.ParagraphStyle)
            Me.style = style
            Text = "Modify Style"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(324, 276)
            Dim run As TextRun = style.ToRun()
            Controls.Add(New Label With {.Location = New Point(12, 14), .Size = New Size(300, 22), .Text = "Style: " & style.Name})
            Controls.Add(New Label With {.Location = New Point(12, 47), .Size = New Size(75, 22), .Text = "Font:"})
            Controls.Add(New Label With {.Location = New Point(12, 79), .Size = New Size(75, 22), .Text = "Size:"})
            ComboFont.Items.AddRange(FontFamily.Families.Select(Function(f) f.Name).ToArray())
            ComboFont.Text = run.FontName
            SpinSize.Value = CDec(Math.Max(1, Math.Min(1638, run.FontSize)))
            CheckBold.Checked = run.Bold
            CheckItalic.Checked = run.Italic
            colorValue = run.ForeColor
            PanelColor.BackColor = run.ShownColor()
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(148, 238), .Size = New Size(80, 26)}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(232, 238), .Size = New Size(80, 26)}
            Controls.AddRange(New Control() {ComboFont, SpinSize, CheckBold, CheckItalic, ButtonColor, PanelColor, LabelSample, ok, cancel})
            AcceptButton = ok
            CancelButton = cancel
            AddHandler ButtonColor.Click, Sub()
                                              Using dialog As New ColorDialog With {.Color = PanelColor.BackColor}
                                                  If dialog.ShowDialog(Me) = DialogResult.OK Then
                                                      colorValue = dialog.Color
                                                      UpdateSample()
                                                  End If
                                              End Using
                                          End Sub
            AddHandler ComboFont.TextChanged, Sub() UpdateSample()
            AddHandler SpinSize.ValueChanged, Sub() UpdateSample()
            AddHandler CheckBold.CheckedChanged, Sub() UpdateSample()
            AddHandler CheckItalic.CheckedChanged, Sub() UpdateSample()
            UpdateSample()
        End Sub

        Private Function Chosen() As TextRun
            Return New TextRun() With {.FontName = If(ComboFont.Text.Trim() = "", TextRun.DefaultFontName, ComboFont.Text.Trim()), .FontSize = CSng(SpinSize.Value),
                .Bold = CheckBold.Checked, .Italic = CheckItalic.Checked, .ForeColor = colorValue}
        End Function

        Private Sub UpdateSample()
            Dim run As TextRun = Chosen()
            PanelColor.BackColor = run.ShownColor()
            LabelSample.ForeColor = run.ShownColor()
            LabelSample.Font = run.GetFont()
        End Sub

        ''' <summary>Gives the style what the dialog shows.</summary>
        Friend Sub Apply()
            Dim run As TextRun = Chosen()
            style.FontName = run.FontName
            style.FontSize = run.FontSize
            style.Bold = run.Bold
            style.Italic = run.Italic
            style.ForeColor = run.ForeColor
        End Sub
    End Class

End Namespace
