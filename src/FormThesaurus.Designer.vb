<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormThesaurus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormThesaurus))
        Me.ComboBoxSearchWord = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonReplace = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonCopy = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.ListBoxResults = New DevExpress.XtraEditors.ListBoxControl()
        Me.ButtonClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonBack = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBoxReplacement = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ComboBoxSearchWord.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListBoxResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxReplacement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxSearchWord
        '
        Me.ComboBoxSearchWord.Location = New System.Drawing.Point(57, 32)
        Me.ComboBoxSearchWord.Name = "ComboBoxSearchWord"
        Me.ComboBoxSearchWord.Properties.AutoComplete = False
        Me.ComboBoxSearchWord.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxSearchWord.Size = New System.Drawing.Size(199, 20)
        Me.ComboBoxSearchWord.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(57, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Search for:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 70)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(270, 13)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Click to select replacement. Double click to search again."
        '
        'ButtonReplace
        '
        Me.ButtonReplace.Location = New System.Drawing.Point(12, 422)
        Me.ButtonReplace.Name = "ButtonReplace"
        Me.ButtonReplace.Size = New System.Drawing.Size(65, 23)
        Me.ButtonReplace.TabIndex = 6
        Me.ButtonReplace.Text = "Replace"
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Location = New System.Drawing.Point(94, 422)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(99, 23)
        Me.ButtonCopy.TabIndex = 7
        Me.ButtonCopy.Text = "Copy to Clipboard"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(262, 32)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(65, 23)
        Me.ButtonSearch.TabIndex = 3
        Me.ButtonSearch.Text = "Search"
        '
        'ListBoxResults
        '
        Me.ListBoxResults.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.ListBoxResults.HorizontalScrollbar = True
        Me.ListBoxResults.Location = New System.Drawing.Point(12, 90)
        Me.ListBoxResults.Name = "ListBoxResults"
        Me.ListBoxResults.Size = New System.Drawing.Size(315, 281)
        Me.ListBoxResults.TabIndex = 4
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(262, 422)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(65, 23)
        Me.ButtonClose.TabIndex = 8
        Me.ButtonClose.Text = "Close"
        '
        'ButtonBack
        '
        Me.ButtonBack.Image = CType(resources.GetObject("ButtonBack.Image"), System.Drawing.Image)
        Me.ButtonBack.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.ButtonBack.Location = New System.Drawing.Point(12, 32)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(39, 23)
        Me.ButtonBack.TabIndex = 1
        '
        'TextBoxReplacement
        '
        Me.TextBoxReplacement.Location = New System.Drawing.Point(12, 396)
        Me.TextBoxReplacement.Name = "TextBoxReplacement"
        Me.TextBoxReplacement.Size = New System.Drawing.Size(315, 20)
        Me.TextBoxReplacement.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 377)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Replacement:"
        '
        'FormThesaurus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 454)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.TextBoxReplacement)
        Me.Controls.Add(Me.ButtonBack)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ListBoxResults)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.ButtonReplace)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ComboBoxSearchWord)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormThesaurus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Thesaurus"
        CType(Me.ComboBoxSearchWord.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListBoxResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxReplacement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBoxSearchWord As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonReplace As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonCopy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ListBoxResults As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ButtonClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonBack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBoxReplacement As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
