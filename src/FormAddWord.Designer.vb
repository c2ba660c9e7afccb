<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddWord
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAddWord))
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEditSelectedWord = New DevExpress.XtraEditors.TextEdit()
        Me.LabelEnterWord = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonRecord = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelStatus = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonPlay = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.TextEditSelectedWord.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(115, 175)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        '
        'TextEditSelectedWord
        '
        Me.TextEditSelectedWord.Location = New System.Drawing.Point(12, 33)
        Me.TextEditSelectedWord.Name = "TextEditSelectedWord"
        Me.TextEditSelectedWord.Size = New System.Drawing.Size(373, 20)
        Me.TextEditSelectedWord.TabIndex = 1
        '
        'LabelEnterWord
        '
        Me.LabelEnterWord.Location = New System.Drawing.Point(12, 14)
        Me.LabelEnterWord.Name = "LabelEnterWord"
        Me.LabelEnterWord.Size = New System.Drawing.Size(95, 13)
        Me.LabelEnterWord.TabIndex = 2
        Me.LabelEnterWord.Text = "Enter the new word"
        '
        'ButtonRecord
        '
        Me.ButtonRecord.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecord.Appearance.Options.UseFont = True
        Me.ButtonRecord.Image = CType(resources.GetObject("ButtonRecord.Image"), System.Drawing.Image)
        Me.ButtonRecord.Location = New System.Drawing.Point(160, 102)
        Me.ButtonRecord.Name = "ButtonRecord"
        Me.ButtonRecord.Size = New System.Drawing.Size(178, 33)
        Me.ButtonRecord.TabIndex = 12
        Me.ButtonRecord.Text = "Record New Pronunciation"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(24, 65)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(349, 29)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "If the pronunciation is not correct, you can record a new pronunciation to improv" & _
    "e recognition accuracy."
        '
        'LabelStatus
        '
        Me.LabelStatus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelStatus.Location = New System.Drawing.Point(26, 140)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(344, 25)
        Me.LabelStatus.TabIndex = 14
        Me.LabelStatus.Text = "Recording status"
        '
        'ButtonPlay
        '
        Me.ButtonPlay.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlay.Appearance.Options.UseFont = True
        Me.ButtonPlay.Image = CType(resources.GetObject("ButtonPlay.Image"), System.Drawing.Image)
        Me.ButtonPlay.Location = New System.Drawing.Point(58, 102)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(96, 33)
        Me.ButtonPlay.TabIndex = 15
        Me.ButtonPlay.Text = "Hear Word"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(206, 175)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormAddWord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 211)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonPlay)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.ButtonRecord)
        Me.Controls.Add(Me.LabelEnterWord)
        Me.Controls.Add(Me.TextEditSelectedWord)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAddWord"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add to Speech Dictionary"
        CType(Me.TextEditSelectedWord.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEditSelectedWord As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelEnterWord As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonRecord As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonPlay As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
End Class
