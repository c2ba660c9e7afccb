<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpeechCheck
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSpeechCheck))
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelTitle = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonOpenCPL = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelInstructions = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonSupport = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(194, 406)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "Cancel"
        '
        'LabelTitle
        '
        Me.LabelTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(129, 41)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(173, 19)
        Me.LabelTitle.TabIndex = 20
        Me.LabelTitle.Text = "Speech Recognition Test"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Image = CType(resources.GetObject("LabelControl2.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabelControl2.Location = New System.Drawing.Point(12, 19)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 67)
        Me.LabelControl2.TabIndex = 19
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(97, 406)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 15
        Me.ButtonOK.Text = "OK"
        '
        'ButtonOpenCPL
        '
        Me.ButtonOpenCPL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpenCPL.Appearance.Options.UseFont = True
        Me.ButtonOpenCPL.Image = CType(resources.GetObject("ButtonOpenCPL.Image"), System.Drawing.Image)
        Me.ButtonOpenCPL.Location = New System.Drawing.Point(44, 339)
        Me.ButtonOpenCPL.Name = "ButtonOpenCPL"
        Me.ButtonOpenCPL.Size = New System.Drawing.Size(279, 49)
        Me.ButtonOpenCPL.TabIndex = 18
        Me.ButtonOpenCPL.Text = "Set up Speech Recognition"
        '
        'LabelInstructions
        '
        Me.LabelInstructions.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInstructions.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelInstructions.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelInstructions.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelInstructions.Location = New System.Drawing.Point(13, 104)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(341, 258)
        Me.LabelInstructions.TabIndex = 21
        Me.LabelInstructions.Text = "The Speech Recognition test failed. You need to complete the Speech Recognition s" & _
    "etup before using the dictation feature in JalleTix."
        '
        'ButtonSupport
        '
        Me.ButtonSupport.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSupport.Appearance.Options.UseFont = True
        Me.ButtonSupport.Image = CType(resources.GetObject("ButtonSupport.Image"), System.Drawing.Image)
        Me.ButtonSupport.Location = New System.Drawing.Point(75, 275)
        Me.ButtonSupport.Name = "ButtonSupport"
        Me.ButtonSupport.Size = New System.Drawing.Size(216, 49)
        Me.ButtonSupport.TabIndex = 22
        Me.ButtonSupport.Text = "JalleTix Support"
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'MemoEdit1
        '
        Me.MemoEdit1.EditValue = "Many dictation mistakes are caused by the user not speaking clearly."
        Me.MemoEdit1.Location = New System.Drawing.Point(12, 156)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoEdit1.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit1.Size = New System.Drawing.Size(342, 70)
        Me.MemoEdit1.TabIndex = 17
        Me.MemoEdit1.UseOptimizedRendering = True
        '
        'FormSpeechCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 443)
        Me.Controls.Add(Me.ButtonSupport)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOpenCPL)
        Me.Controls.Add(Me.MemoEdit1)
        Me.Controls.Add(Me.LabelInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSpeechCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test Speech Recognition"
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonOpenCPL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelInstructions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonSupport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
End Class
