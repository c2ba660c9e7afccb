<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormList2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormList2))
        Me.LabelWord = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonImport = New DevExpress.XtraEditors.SimpleButton()
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.ComboBoxAddRemove = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAddRemove.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelWord
        '
        Me.LabelWord.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWord.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelWord.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelWord.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelWord.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelWord.Location = New System.Drawing.Point(12, 341)
        Me.LabelWord.Name = "LabelWord"
        Me.LabelWord.Size = New System.Drawing.Size(480, 25)
        Me.LabelWord.TabIndex = 39
        Me.LabelWord.Text = "Click Import to add or remove these words from the Custom Speech Dictionary."
        Me.LabelWord.UseMnemonic = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(12, 16)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl1.TabIndex = 40
        Me.LabelControl1.Text = "Import Word List"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(359, 401)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(79, 23)
        Me.ButtonCancel.TabIndex = 43
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonImport
        '
        Me.ButtonImport.Location = New System.Drawing.Point(250, 401)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(79, 23)
        Me.ButtonImport.TabIndex = 42
        Me.ButtonImport.Text = "Import"
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.Location = New System.Drawing.Point(12, 40)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.Size = New System.Drawing.Size(480, 295)
        Me.ListBoxControl1.TabIndex = 44
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Location = New System.Drawing.Point(89, 363)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(321, 18)
        Me.ProgressBarControl1.TabIndex = 45
        '
        'ComboBoxAddRemove
        '
        Me.ComboBoxAddRemove.EditValue = ""
        Me.ComboBoxAddRemove.Location = New System.Drawing.Point(66, 403)
        Me.ComboBoxAddRemove.Name = "ComboBoxAddRemove"
        Me.ComboBoxAddRemove.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxAddRemove.Properties.Items.AddRange(New Object() {"Add to Dictionary", "Remove from Dictionary"})
        Me.ComboBoxAddRemove.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ComboBoxAddRemove.Size = New System.Drawing.Size(150, 20)
        Me.ComboBoxAddRemove.TabIndex = 47
        '
        'FormList2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 435)
        Me.Controls.Add(Me.ComboBoxAddRemove)
        Me.Controls.Add(Me.ProgressBarControl1)
        Me.Controls.Add(Me.ListBoxControl1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonImport)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.LabelWord)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormList2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Word List"
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAddRemove.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelWord As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ListBoxControl1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents ComboBoxAddRemove As DevExpress.XtraEditors.ComboBoxEdit
End Class
