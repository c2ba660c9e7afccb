<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserDictionary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserDictionary))
        Me.ButtonAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonAddBlocked = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonAddList = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ListBoxWordList = New DevExpress.XtraEditors.ListBoxControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ListBoxWordList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(45, 28)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(127, 23)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "Add a New Word"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(457, 309)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 7
        Me.ButtonDelete.Text = "Delete"
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Location = New System.Drawing.Point(45, 309)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(177, 23)
        Me.ButtonEdit.TabIndex = 8
        Me.ButtonEdit.Text = "Edit Spelling or Pronunciation"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(263, 436)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 9
        Me.ButtonClose.Text = "Close"
        '
        'ButtonAddBlocked
        '
        Me.ButtonAddBlocked.Location = New System.Drawing.Point(405, 28)
        Me.ButtonAddBlocked.Name = "ButtonAddBlocked"
        Me.ButtonAddBlocked.Size = New System.Drawing.Size(127, 23)
        Me.ButtonAddBlocked.TabIndex = 10
        Me.ButtonAddBlocked.Text = "Block a Word"
        '
        'ButtonAddList
        '
        Me.ButtonAddList.Location = New System.Drawing.Point(226, 28)
        Me.ButtonAddList.Name = "ButtonAddList"
        Me.ButtonAddList.Size = New System.Drawing.Size(127, 23)
        Me.ButtonAddList.TabIndex = 11
        Me.ButtonAddList.Text = "Add a Word List"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ButtonAddBlocked)
        Me.GroupControl1.Controls.Add(Me.ButtonAddList)
        Me.GroupControl1.Controls.Add(Me.ButtonAdd)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 364)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(577, 61)
        Me.GroupControl1.TabIndex = 12
        Me.GroupControl1.Text = "Add a new word or phrase to the Speech Dictionary"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.ListBoxWordList)
        Me.GroupControl2.Controls.Add(Me.ButtonDelete)
        Me.GroupControl2.Controls.Add(Me.ButtonEdit)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(577, 341)
        Me.GroupControl2.TabIndex = 13
        Me.GroupControl2.Text = "Speech Dictionary Word List - Select a Word to Edit"
        '
        'ListBoxWordList
        '
        Me.ListBoxWordList.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[False]
        Me.ListBoxWordList.Location = New System.Drawing.Point(9, 25)
        Me.ListBoxWordList.Name = "ListBoxWordList"
        Me.ListBoxWordList.Size = New System.Drawing.Size(558, 278)
        Me.ListBoxWordList.TabIndex = 9
        '
        'FormUserDictionary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(601, 469)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUserDictionary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Speech Dictionary"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.ListBoxWordList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonAddBlocked As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonAddList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ListBoxWordList As DevExpress.XtraEditors.ListBoxControl
End Class
