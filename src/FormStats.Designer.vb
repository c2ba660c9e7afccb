<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStats
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStats))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelPages = New DevExpress.XtraEditors.LabelControl()
        Me.LabelWords = New DevExpress.XtraEditors.LabelControl()
        Me.LabelCharacters = New DevExpress.XtraEditors.LabelControl()
        Me.LabelCharactersAll = New DevExpress.XtraEditors.LabelControl()
        Me.LabelParagraphs = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Statistics"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(25, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Pages"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(25, 80)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Words"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(25, 118)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Characters"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(25, 99)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(112, 13)
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Characters (no spaces)"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(25, 61)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl6.TabIndex = 5
        Me.LabelControl6.Text = "Paragraphs"
        '
        'LabelPages
        '
        Me.LabelPages.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelPages.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelPages.Location = New System.Drawing.Point(155, 42)
        Me.LabelPages.Name = "LabelPages"
        Me.LabelPages.Size = New System.Drawing.Size(69, 13)
        Me.LabelPages.TabIndex = 6
        Me.LabelPages.Text = "1"
        '
        'LabelWords
        '
        Me.LabelWords.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelWords.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelWords.Location = New System.Drawing.Point(155, 80)
        Me.LabelWords.Name = "LabelWords"
        Me.LabelWords.Size = New System.Drawing.Size(69, 13)
        Me.LabelWords.TabIndex = 7
        Me.LabelWords.Text = "3"
        '
        'LabelCharacters
        '
        Me.LabelCharacters.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelCharacters.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelCharacters.Location = New System.Drawing.Point(155, 99)
        Me.LabelCharacters.Name = "LabelCharacters"
        Me.LabelCharacters.Size = New System.Drawing.Size(69, 13)
        Me.LabelCharacters.TabIndex = 8
        Me.LabelCharacters.Text = "4"
        '
        'LabelCharactersAll
        '
        Me.LabelCharactersAll.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelCharactersAll.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelCharactersAll.Location = New System.Drawing.Point(155, 118)
        Me.LabelCharactersAll.Name = "LabelCharactersAll"
        Me.LabelCharactersAll.Size = New System.Drawing.Size(69, 13)
        Me.LabelCharactersAll.TabIndex = 9
        Me.LabelCharactersAll.Text = "5"
        '
        'LabelParagraphs
        '
        Me.LabelParagraphs.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelParagraphs.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelParagraphs.Location = New System.Drawing.Point(155, 61)
        Me.LabelParagraphs.Name = "LabelParagraphs"
        Me.LabelParagraphs.Size = New System.Drawing.Size(69, 13)
        Me.LabelParagraphs.TabIndex = 10
        Me.LabelParagraphs.Text = "2"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(90, 152)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 11
        Me.ButtonOK.Text = "OK"
        '
        'FormStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 187)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelParagraphs)
        Me.Controls.Add(Me.LabelCharactersAll)
        Me.Controls.Add(Me.LabelCharacters)
        Me.Controls.Add(Me.LabelWords)
        Me.Controls.Add(Me.LabelPages)
        Me.Controls.Add(Me.LabelControl6)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStats"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Document Statistics"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelPages As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelWords As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelCharacters As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelCharactersAll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelParagraphs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
End Class
