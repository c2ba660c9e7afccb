<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpellIt
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSpellIt))
        Me.LabelLetter1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelArrow11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelNumber11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelLetter11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelBorder = New DevExpress.XtraEditors.LabelControl()
        Me.HScrollBar1 = New DevExpress.XtraEditors.HScrollBar()
        Me.LabelTop = New DevExpress.XtraEditors.LabelControl()
        Me.Label2 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonSpellit = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl68 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl67 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl66 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl65 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl64 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl62 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl63 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl61 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl60 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl59 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl58 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl53 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelWord = New DevExpress.XtraEditors.LabelControl()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelLetter1
        '
        Me.LabelLetter1.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter1.Location = New System.Drawing.Point(22, 92)
        Me.LabelLetter1.Name = "LabelLetter1"
        Me.LabelLetter1.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter1.TabIndex = 0
        Me.LabelLetter1.Text = "A"
        Me.LabelLetter1.UseMnemonic = False
        '
        'LabelNumber1
        '
        Me.LabelNumber1.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber1.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber1.Location = New System.Drawing.Point(22, 49)
        Me.LabelNumber1.Name = "LabelNumber1"
        Me.LabelNumber1.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber1.TabIndex = 1
        Me.LabelNumber1.Text = "22"
        '
        'LabelArrow1
        '
        Me.LabelArrow1.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow1.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow1.Location = New System.Drawing.Point(22, 70)
        Me.LabelArrow1.Name = "LabelArrow1"
        Me.LabelArrow1.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow1.TabIndex = 2
        Me.LabelArrow1.Text = "q"
        '
        'LabelArrow2
        '
        Me.LabelArrow2.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow2.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow2.Location = New System.Drawing.Point(50, 70)
        Me.LabelArrow2.Name = "LabelArrow2"
        Me.LabelArrow2.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow2.TabIndex = 5
        Me.LabelArrow2.Text = "q"
        '
        'LabelNumber2
        '
        Me.LabelNumber2.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber2.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber2.Location = New System.Drawing.Point(50, 49)
        Me.LabelNumber2.Name = "LabelNumber2"
        Me.LabelNumber2.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber2.TabIndex = 4
        Me.LabelNumber2.Text = "22"
        '
        'LabelLetter2
        '
        Me.LabelLetter2.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter2.Location = New System.Drawing.Point(50, 92)
        Me.LabelLetter2.Name = "LabelLetter2"
        Me.LabelLetter2.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter2.TabIndex = 3
        Me.LabelLetter2.Text = "A"
        Me.LabelLetter2.UseMnemonic = False
        '
        'LabelArrow3
        '
        Me.LabelArrow3.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow3.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow3.Location = New System.Drawing.Point(78, 70)
        Me.LabelArrow3.Name = "LabelArrow3"
        Me.LabelArrow3.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow3.TabIndex = 8
        Me.LabelArrow3.Text = "q"
        '
        'LabelNumber3
        '
        Me.LabelNumber3.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber3.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber3.Location = New System.Drawing.Point(78, 49)
        Me.LabelNumber3.Name = "LabelNumber3"
        Me.LabelNumber3.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber3.TabIndex = 7
        Me.LabelNumber3.Text = "22"
        '
        'LabelLetter3
        '
        Me.LabelLetter3.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter3.Location = New System.Drawing.Point(78, 92)
        Me.LabelLetter3.Name = "LabelLetter3"
        Me.LabelLetter3.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter3.TabIndex = 6
        Me.LabelLetter3.Text = "A"
        Me.LabelLetter3.UseMnemonic = False
        '
        'LabelArrow4
        '
        Me.LabelArrow4.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow4.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow4.Location = New System.Drawing.Point(106, 70)
        Me.LabelArrow4.Name = "LabelArrow4"
        Me.LabelArrow4.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow4.TabIndex = 11
        Me.LabelArrow4.Text = "q"
        '
        'LabelNumber4
        '
        Me.LabelNumber4.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber4.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber4.Location = New System.Drawing.Point(106, 49)
        Me.LabelNumber4.Name = "LabelNumber4"
        Me.LabelNumber4.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber4.TabIndex = 10
        Me.LabelNumber4.Text = "22"
        '
        'LabelLetter4
        '
        Me.LabelLetter4.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter4.Location = New System.Drawing.Point(106, 92)
        Me.LabelLetter4.Name = "LabelLetter4"
        Me.LabelLetter4.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter4.TabIndex = 9
        Me.LabelLetter4.Text = "A"
        Me.LabelLetter4.UseMnemonic = False
        '
        'LabelArrow5
        '
        Me.LabelArrow5.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow5.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow5.Location = New System.Drawing.Point(134, 70)
        Me.LabelArrow5.Name = "LabelArrow5"
        Me.LabelArrow5.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow5.TabIndex = 14
        Me.LabelArrow5.Text = "q"
        '
        'LabelNumber5
        '
        Me.LabelNumber5.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber5.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber5.Location = New System.Drawing.Point(134, 49)
        Me.LabelNumber5.Name = "LabelNumber5"
        Me.LabelNumber5.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber5.TabIndex = 13
        Me.LabelNumber5.Text = "22"
        '
        'LabelLetter5
        '
        Me.LabelLetter5.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter5.Location = New System.Drawing.Point(134, 92)
        Me.LabelLetter5.Name = "LabelLetter5"
        Me.LabelLetter5.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter5.TabIndex = 12
        Me.LabelLetter5.Text = "A"
        Me.LabelLetter5.UseMnemonic = False
        '
        'LabelArrow6
        '
        Me.LabelArrow6.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow6.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow6.Location = New System.Drawing.Point(162, 70)
        Me.LabelArrow6.Name = "LabelArrow6"
        Me.LabelArrow6.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow6.TabIndex = 17
        Me.LabelArrow6.Text = "q"
        '
        'LabelNumber6
        '
        Me.LabelNumber6.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber6.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber6.Location = New System.Drawing.Point(162, 49)
        Me.LabelNumber6.Name = "LabelNumber6"
        Me.LabelNumber6.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber6.TabIndex = 16
        Me.LabelNumber6.Text = "22"
        '
        'LabelLetter6
        '
        Me.LabelLetter6.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter6.Location = New System.Drawing.Point(162, 92)
        Me.LabelLetter6.Name = "LabelLetter6"
        Me.LabelLetter6.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter6.TabIndex = 15
        Me.LabelLetter6.Text = "A"
        Me.LabelLetter6.UseMnemonic = False
        '
        'LabelArrow7
        '
        Me.LabelArrow7.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow7.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow7.Location = New System.Drawing.Point(190, 70)
        Me.LabelArrow7.Name = "LabelArrow7"
        Me.LabelArrow7.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow7.TabIndex = 20
        Me.LabelArrow7.Text = "q"
        '
        'LabelNumber7
        '
        Me.LabelNumber7.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber7.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber7.Location = New System.Drawing.Point(190, 49)
        Me.LabelNumber7.Name = "LabelNumber7"
        Me.LabelNumber7.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber7.TabIndex = 19
        Me.LabelNumber7.Text = "22"
        '
        'LabelLetter7
        '
        Me.LabelLetter7.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter7.Location = New System.Drawing.Point(190, 92)
        Me.LabelLetter7.Name = "LabelLetter7"
        Me.LabelLetter7.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter7.TabIndex = 18
        Me.LabelLetter7.Text = "A"
        Me.LabelLetter7.UseMnemonic = False
        '
        'LabelArrow8
        '
        Me.LabelArrow8.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow8.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow8.Location = New System.Drawing.Point(218, 70)
        Me.LabelArrow8.Name = "LabelArrow8"
        Me.LabelArrow8.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow8.TabIndex = 23
        Me.LabelArrow8.Text = "q"
        '
        'LabelNumber8
        '
        Me.LabelNumber8.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber8.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber8.Location = New System.Drawing.Point(218, 49)
        Me.LabelNumber8.Name = "LabelNumber8"
        Me.LabelNumber8.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber8.TabIndex = 22
        Me.LabelNumber8.Text = "22"
        '
        'LabelLetter8
        '
        Me.LabelLetter8.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter8.Location = New System.Drawing.Point(218, 92)
        Me.LabelLetter8.Name = "LabelLetter8"
        Me.LabelLetter8.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter8.TabIndex = 21
        Me.LabelLetter8.Text = "A"
        Me.LabelLetter8.UseMnemonic = False
        '
        'LabelArrow9
        '
        Me.LabelArrow9.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow9.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow9.Location = New System.Drawing.Point(246, 70)
        Me.LabelArrow9.Name = "LabelArrow9"
        Me.LabelArrow9.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow9.TabIndex = 26
        Me.LabelArrow9.Text = "q"
        '
        'LabelNumber9
        '
        Me.LabelNumber9.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber9.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber9.Location = New System.Drawing.Point(246, 49)
        Me.LabelNumber9.Name = "LabelNumber9"
        Me.LabelNumber9.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber9.TabIndex = 25
        Me.LabelNumber9.Text = "22"
        '
        'LabelLetter9
        '
        Me.LabelLetter9.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter9.Location = New System.Drawing.Point(246, 92)
        Me.LabelLetter9.Name = "LabelLetter9"
        Me.LabelLetter9.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter9.TabIndex = 24
        Me.LabelLetter9.Text = "A"
        Me.LabelLetter9.UseMnemonic = False
        '
        'LabelArrow10
        '
        Me.LabelArrow10.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow10.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow10.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow10.Location = New System.Drawing.Point(274, 70)
        Me.LabelArrow10.Name = "LabelArrow10"
        Me.LabelArrow10.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow10.TabIndex = 29
        Me.LabelArrow10.Text = "q"
        '
        'LabelNumber10
        '
        Me.LabelNumber10.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber10.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber10.Location = New System.Drawing.Point(274, 49)
        Me.LabelNumber10.Name = "LabelNumber10"
        Me.LabelNumber10.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber10.TabIndex = 28
        Me.LabelNumber10.Text = "22"
        '
        'LabelLetter10
        '
        Me.LabelLetter10.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter10.Location = New System.Drawing.Point(274, 92)
        Me.LabelLetter10.Name = "LabelLetter10"
        Me.LabelLetter10.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter10.TabIndex = 27
        Me.LabelLetter10.Text = "A"
        Me.LabelLetter10.UseMnemonic = False
        '
        'LabelArrow11
        '
        Me.LabelArrow11.Appearance.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabelArrow11.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelArrow11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelArrow11.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.LabelArrow11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelArrow11.Location = New System.Drawing.Point(302, 70)
        Me.LabelArrow11.Name = "LabelArrow11"
        Me.LabelArrow11.Size = New System.Drawing.Size(22, 16)
        Me.LabelArrow11.TabIndex = 32
        Me.LabelArrow11.Text = "q"
        '
        'LabelNumber11
        '
        Me.LabelNumber11.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumber11.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelNumber11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelNumber11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelNumber11.Location = New System.Drawing.Point(302, 49)
        Me.LabelNumber11.Name = "LabelNumber11"
        Me.LabelNumber11.Size = New System.Drawing.Size(22, 24)
        Me.LabelNumber11.TabIndex = 31
        Me.LabelNumber11.Text = "22"
        '
        'LabelLetter11
        '
        Me.LabelLetter11.Appearance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLetter11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelLetter11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelLetter11.Location = New System.Drawing.Point(302, 92)
        Me.LabelLetter11.Name = "LabelLetter11"
        Me.LabelLetter11.Size = New System.Drawing.Size(22, 24)
        Me.LabelLetter11.TabIndex = 30
        Me.LabelLetter11.Text = "A"
        Me.LabelLetter11.UseMnemonic = False
        '
        'LabelBorder
        '
        Me.LabelBorder.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelBorder.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabelBorder.Location = New System.Drawing.Point(15, 88)
        Me.LabelBorder.Name = "LabelBorder"
        Me.LabelBorder.Size = New System.Drawing.Size(317, 30)
        Me.LabelBorder.TabIndex = 33
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 5
        Me.HScrollBar1.Location = New System.Drawing.Point(15, 135)
        Me.HScrollBar1.Maximum = 10
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(317, 17)
        Me.HScrollBar1.SmallChange = 5
        Me.HScrollBar1.TabIndex = 34
        '
        'LabelTop
        '
        Me.LabelTop.Appearance.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTop.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelTop.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LabelTop.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelTop.Location = New System.Drawing.Point(15, 12)
        Me.LabelTop.Name = "LabelTop"
        Me.LabelTop.Size = New System.Drawing.Size(134, 24)
        Me.LabelTop.TabIndex = 35
        Me.LabelTop.Text = "Spell the word"
        '
        'Label2
        '
        Me.Label2.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Label2.Location = New System.Drawing.Point(15, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Your full word is:"
        Me.Label2.UseMnemonic = False
        '
        'ButtonSpellit
        '
        Me.ButtonSpellit.Location = New System.Drawing.Point(15, 452)
        Me.ButtonSpellit.Name = "ButtonSpellit"
        Me.ButtonSpellit.Size = New System.Drawing.Size(113, 23)
        Me.ButtonSpellit.TabIndex = 38
        Me.ButtonSpellit.Text = "Start Over"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(176, 452)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 39
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(257, 452)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 40
        Me.ButtonCancel.Text = "Cancel"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(30, 100)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl1.TabIndex = 41
        Me.LabelControl1.Text = "lpha"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(28, 115)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl2.TabIndex = 42
        Me.LabelControl2.Text = "ravo"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(28, 130)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl3.TabIndex = 43
        Me.LabelControl3.Text = "harlie"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(29, 145)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl4.TabIndex = 44
        Me.LabelControl4.Text = "elta"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(27, 160)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl5.TabIndex = 45
        Me.LabelControl5.Text = "cho"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(26, 175)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl6.TabIndex = 46
        Me.LabelControl6.Text = "oxtrot"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(28, 190)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(13, 13)
        Me.LabelControl7.TabIndex = 47
        Me.LabelControl7.Text = "olf"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(109, 100)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl8.TabIndex = 48
        Me.LabelControl8.Text = "otel"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(106, 115)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl9.TabIndex = 49
        Me.LabelControl9.Text = "ndia"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(106, 130)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl10.TabIndex = 50
        Me.LabelControl10.Text = "uliett"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(109, 145)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl11.TabIndex = 51
        Me.LabelControl11.Text = "ilo"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(111, 174)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(13, 13)
        Me.LabelControl12.TabIndex = 52
        Me.LabelControl12.Text = "ike"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(108, 189)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl13.TabIndex = 53
        Me.LabelControl13.Text = "ovember"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(193, 190)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl14.TabIndex = 59
        Me.LabelControl14.Text = "niform"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(192, 175)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl15.TabIndex = 58
        Me.LabelControl15.Text = "ango"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(193, 160)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl16.TabIndex = 57
        Me.LabelControl16.Text = "ierra"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(194, 145)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl17.TabIndex = 56
        Me.LabelControl17.Text = "omeo"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(194, 130)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl18.TabIndex = 55
        Me.LabelControl18.Text = "uebec"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(193, 115)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl19.TabIndex = 54
        Me.LabelControl19.Text = "apa"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(270, 100)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(21, 13)
        Me.LabelControl20.TabIndex = 65
        Me.LabelControl20.Text = "ictor"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(268, 160)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl22.TabIndex = 63
        Me.LabelControl22.Text = "ulu"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(269, 145)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl23.TabIndex = 62
        Me.LabelControl23.Text = "ankee"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(269, 130)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl24.TabIndex = 61
        Me.LabelControl24.Text = "-ray"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(273, 115)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl25.TabIndex = 60
        Me.LabelControl25.Text = "hiskey"
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(194, 100)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl26.TabIndex = 66
        Me.LabelControl26.Text = "scar"
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(108, 160)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(16, 13)
        Me.LabelControl27.TabIndex = 67
        Me.LabelControl27.Text = "ima"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Location = New System.Drawing.Point(260, 159)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl21.TabIndex = 68
        Me.LabelControl21.Text = "Z"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Location = New System.Drawing.Point(260, 144)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl28.TabIndex = 69
        Me.LabelControl28.Text = "Y"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Location = New System.Drawing.Point(260, 129)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl29.TabIndex = 70
        Me.LabelControl29.Text = "X"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Location = New System.Drawing.Point(260, 114)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(12, 14)
        Me.LabelControl30.TabIndex = 71
        Me.LabelControl30.Text = "W"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Location = New System.Drawing.Point(260, 99)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl31.TabIndex = 72
        Me.LabelControl31.Text = "V"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Location = New System.Drawing.Point(183, 189)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl32.TabIndex = 73
        Me.LabelControl32.Text = "U"
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.Location = New System.Drawing.Point(183, 174)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl33.TabIndex = 74
        Me.LabelControl33.Text = "T"
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.Location = New System.Drawing.Point(183, 159)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl34.TabIndex = 75
        Me.LabelControl34.Text = "S"
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Location = New System.Drawing.Point(183, 114)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl35.TabIndex = 78
        Me.LabelControl35.Text = "P"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.Location = New System.Drawing.Point(183, 129)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl36.TabIndex = 77
        Me.LabelControl36.Text = "Q"
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl37.Location = New System.Drawing.Point(183, 144)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(10, 14)
        Me.LabelControl37.TabIndex = 76
        Me.LabelControl37.Text = "R"
        '
        'LabelControl38
        '
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl38.Location = New System.Drawing.Point(183, 99)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl38.TabIndex = 79
        Me.LabelControl38.Text = "O"
        '
        'LabelControl39
        '
        Me.LabelControl39.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl39.Location = New System.Drawing.Point(99, 99)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl39.TabIndex = 86
        Me.LabelControl39.Text = "H"
        '
        'LabelControl40
        '
        Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl40.Location = New System.Drawing.Point(99, 114)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(5, 14)
        Me.LabelControl40.TabIndex = 85
        Me.LabelControl40.Text = "I"
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Location = New System.Drawing.Point(99, 129)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(6, 14)
        Me.LabelControl41.TabIndex = 84
        Me.LabelControl41.Text = "J"
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl42.Location = New System.Drawing.Point(99, 144)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl42.TabIndex = 83
        Me.LabelControl42.Text = "K"
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Location = New System.Drawing.Point(99, 173)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl43.TabIndex = 82
        Me.LabelControl43.Text = "M"
        '
        'LabelControl44
        '
        Me.LabelControl44.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl44.Location = New System.Drawing.Point(99, 188)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl44.TabIndex = 81
        Me.LabelControl44.Text = "N"
        '
        'LabelControl45
        '
        Me.LabelControl45.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl45.Location = New System.Drawing.Point(99, 159)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl45.TabIndex = 80
        Me.LabelControl45.Text = "L"
        '
        'LabelControl46
        '
        Me.LabelControl46.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl46.Location = New System.Drawing.Point(19, 99)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(10, 14)
        Me.LabelControl46.TabIndex = 93
        Me.LabelControl46.Text = "A"
        '
        'LabelControl47
        '
        Me.LabelControl47.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl47.Location = New System.Drawing.Point(19, 114)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl47.TabIndex = 92
        Me.LabelControl47.Text = "B"
        '
        'LabelControl48
        '
        Me.LabelControl48.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl48.Location = New System.Drawing.Point(19, 129)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl48.TabIndex = 91
        Me.LabelControl48.Text = "C"
        '
        'LabelControl49
        '
        Me.LabelControl49.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl49.Location = New System.Drawing.Point(19, 144)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(9, 14)
        Me.LabelControl49.TabIndex = 90
        Me.LabelControl49.Text = "D"
        '
        'LabelControl50
        '
        Me.LabelControl50.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl50.Location = New System.Drawing.Point(19, 159)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl50.TabIndex = 89
        Me.LabelControl50.Text = "E"
        '
        'LabelControl51
        '
        Me.LabelControl51.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl51.Location = New System.Drawing.Point(19, 174)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(6, 14)
        Me.LabelControl51.TabIndex = 88
        Me.LabelControl51.Text = "F"
        '
        'LabelControl52
        '
        Me.LabelControl52.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl52.Location = New System.Drawing.Point(19, 189)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(8, 14)
        Me.LabelControl52.TabIndex = 87
        Me.LabelControl52.Text = "G"
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(155, 15)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.AllowFocused = False
        Me.TextEdit1.Properties.AutoHeight = False
        Me.TextEdit1.Size = New System.Drawing.Size(177, 21)
        Me.TextEdit1.TabIndex = 94
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl68)
        Me.PanelControl1.Controls.Add(Me.LabelControl67)
        Me.PanelControl1.Controls.Add(Me.LabelControl66)
        Me.PanelControl1.Controls.Add(Me.LabelControl65)
        Me.PanelControl1.Controls.Add(Me.LabelControl64)
        Me.PanelControl1.Controls.Add(Me.LabelControl62)
        Me.PanelControl1.Controls.Add(Me.LabelControl63)
        Me.PanelControl1.Controls.Add(Me.LabelControl61)
        Me.PanelControl1.Controls.Add(Me.LabelControl60)
        Me.PanelControl1.Controls.Add(Me.LabelControl59)
        Me.PanelControl1.Controls.Add(Me.LabelControl58)
        Me.PanelControl1.Controls.Add(Me.LabelControl55)
        Me.PanelControl1.Controls.Add(Me.LabelControl54)
        Me.PanelControl1.Controls.Add(Me.LabelControl53)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl25)
        Me.PanelControl1.Controls.Add(Me.LabelControl46)
        Me.PanelControl1.Controls.Add(Me.LabelControl24)
        Me.PanelControl1.Controls.Add(Me.LabelControl47)
        Me.PanelControl1.Controls.Add(Me.LabelControl23)
        Me.PanelControl1.Controls.Add(Me.LabelControl48)
        Me.PanelControl1.Controls.Add(Me.LabelControl22)
        Me.PanelControl1.Controls.Add(Me.LabelControl49)
        Me.PanelControl1.Controls.Add(Me.LabelControl20)
        Me.PanelControl1.Controls.Add(Me.LabelControl50)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl51)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl52)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl39)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.LabelControl40)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl41)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl42)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl43)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl44)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl45)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl38)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl35)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl36)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl37)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.LabelControl34)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.LabelControl33)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.LabelControl32)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl31)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl30)
        Me.PanelControl1.Controls.Add(Me.LabelControl26)
        Me.PanelControl1.Controls.Add(Me.LabelControl29)
        Me.PanelControl1.Controls.Add(Me.LabelControl27)
        Me.PanelControl1.Controls.Add(Me.LabelControl28)
        Me.PanelControl1.Controls.Add(Me.LabelControl21)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 227)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(326, 212)
        Me.PanelControl1.TabIndex = 95
        '
        'LabelControl68
        '
        Me.LabelControl68.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl68.Location = New System.Drawing.Point(99, 63)
        Me.LabelControl68.Name = "LabelControl68"
        Me.LabelControl68.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl68.TabIndex = 109
        Me.LabelControl68.Text = """Quote"""
        '
        'LabelControl67
        '
        Me.LabelControl67.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl67.Location = New System.Drawing.Point(170, 63)
        Me.LabelControl67.Name = "LabelControl67"
        Me.LabelControl67.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl67.TabIndex = 108
        Me.LabelControl67.Text = """Scroll left"""
        '
        'LabelControl66
        '
        Me.LabelControl66.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl66.Location = New System.Drawing.Point(170, 45)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl66.TabIndex = 107
        Me.LabelControl66.Text = """Go back"""
        '
        'LabelControl65
        '
        Me.LabelControl65.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl65.Location = New System.Drawing.Point(247, 45)
        Me.LabelControl65.Name = "LabelControl65"
        Me.LabelControl65.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl65.TabIndex = 106
        Me.LabelControl65.Text = """Insert 1"""
        '
        'LabelControl64
        '
        Me.LabelControl64.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl64.Location = New System.Drawing.Point(247, 63)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl64.TabIndex = 105
        Me.LabelControl64.Text = """Undo"""
        '
        'LabelControl62
        '
        Me.LabelControl62.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl62.Location = New System.Drawing.Point(170, 27)
        Me.LabelControl62.Name = "LabelControl62"
        Me.LabelControl62.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl62.TabIndex = 103
        Me.LabelControl62.Text = """Go to 17"""
        '
        'LabelControl63
        '
        Me.LabelControl63.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl63.Location = New System.Drawing.Point(247, 27)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl63.TabIndex = 104
        Me.LabelControl63.Text = """Delete 8"""
        '
        'LabelControl61
        '
        Me.LabelControl61.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl61.Location = New System.Drawing.Point(99, 45)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl61.TabIndex = 102
        Me.LabelControl61.Text = """Comma"""
        '
        'LabelControl60
        '
        Me.LabelControl60.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl60.Location = New System.Drawing.Point(99, 27)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl60.TabIndex = 101
        Me.LabelControl60.Text = """Space"""
        '
        'LabelControl59
        '
        Me.LabelControl59.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl59.Location = New System.Drawing.Point(16, 63)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl59.TabIndex = 100
        Me.LabelControl59.Text = """Number 4"""
        '
        'LabelControl58
        '
        Me.LabelControl58.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl58.Location = New System.Drawing.Point(16, 45)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(57, 13)
        Me.LabelControl58.TabIndex = 99
        Me.LabelControl58.Text = """Cap Alpha"""
        '
        'LabelControl55
        '
        Me.LabelControl55.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl55.Location = New System.Drawing.Point(16, 27)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl55.TabIndex = 98
        Me.LabelControl55.Text = """Capital A"""
        '
        'LabelControl54
        '
        Me.LabelControl54.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl54.Location = New System.Drawing.Point(19, 7)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(276, 13)
        Me.LabelControl54.TabIndex = 97
        Me.LabelControl54.Text = "You can say letters, numbers and things like this:"
        '
        'LabelControl53
        '
        Me.LabelControl53.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl53.Location = New System.Drawing.Point(19, 82)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(276, 13)
        Me.LabelControl53.TabIndex = 96
        Me.LabelControl53.Text = "To use the military alphabet, say the word for that letter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelWord
        '
        Me.LabelWord.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWord.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LabelWord.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelWord.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelWord.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelWord.Location = New System.Drawing.Point(15, 183)
        Me.LabelWord.Name = "LabelWord"
        Me.LabelWord.Size = New System.Drawing.Size(317, 36)
        Me.LabelWord.TabIndex = 37
        Me.LabelWord.Text = "text"
        Me.LabelWord.UseMnemonic = False
        '
        'FormSpellIt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 486)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.TextEdit1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonSpellit)
        Me.Controls.Add(Me.LabelWord)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelTop)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.LabelArrow11)
        Me.Controls.Add(Me.LabelLetter11)
        Me.Controls.Add(Me.LabelLetter1)
        Me.Controls.Add(Me.LabelArrow10)
        Me.Controls.Add(Me.LabelArrow1)
        Me.Controls.Add(Me.LabelLetter10)
        Me.Controls.Add(Me.LabelLetter2)
        Me.Controls.Add(Me.LabelArrow9)
        Me.Controls.Add(Me.LabelArrow2)
        Me.Controls.Add(Me.LabelLetter9)
        Me.Controls.Add(Me.LabelLetter3)
        Me.Controls.Add(Me.LabelArrow8)
        Me.Controls.Add(Me.LabelArrow3)
        Me.Controls.Add(Me.LabelLetter8)
        Me.Controls.Add(Me.LabelLetter4)
        Me.Controls.Add(Me.LabelArrow7)
        Me.Controls.Add(Me.LabelArrow4)
        Me.Controls.Add(Me.LabelLetter7)
        Me.Controls.Add(Me.LabelLetter5)
        Me.Controls.Add(Me.LabelArrow6)
        Me.Controls.Add(Me.LabelArrow5)
        Me.Controls.Add(Me.LabelLetter6)
        Me.Controls.Add(Me.LabelBorder)
        Me.Controls.Add(Me.LabelNumber11)
        Me.Controls.Add(Me.LabelNumber1)
        Me.Controls.Add(Me.LabelNumber10)
        Me.Controls.Add(Me.LabelNumber2)
        Me.Controls.Add(Me.LabelNumber9)
        Me.Controls.Add(Me.LabelNumber3)
        Me.Controls.Add(Me.LabelNumber8)
        Me.Controls.Add(Me.LabelNumber4)
        Me.Controls.Add(Me.LabelNumber7)
        Me.Controls.Add(Me.LabelNumber5)
        Me.Controls.Add(Me.LabelNumber6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSpellIt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spelling panel"
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelLetter1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelArrow11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelNumber11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelLetter11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelBorder As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HScrollBar1 As DevExpress.XtraEditors.HScrollBar
    Friend WithEvents LabelTop As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonSpellit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl52 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
End Class
