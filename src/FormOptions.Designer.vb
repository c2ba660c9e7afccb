<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptions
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOptions))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.SpinEditAutoSaveTime = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditAutoSaveOn = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.SpinEditReminderTime = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditReminderOn = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxDocFormat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEditDirectory = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.ComboBoxSound = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ButtonPlay = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditPlaySound = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEditAsk = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEditBlocked = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.CheckEditAutoReplace = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditTwoCaps = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditCurlyQuotes = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditCap = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditLinks = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonOK = New DevExpress.XtraEditors.SimpleButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.SpinEditAutoSaveTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditAutoSaveOn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEditReminderTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditReminderOn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxDocFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEditDirectory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.ComboBoxSound.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditPlaySound.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditAsk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.CheckEditAutoReplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditTwoCaps.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditCurlyQuotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditLinks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(13, 12)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage2
        Me.XtraTabControl1.Size = New System.Drawing.Size(357, 315)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage3, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.LabelControl11)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage1.Controls.Add(Me.SpinEditAutoSaveTime)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage1.Controls.Add(Me.CheckEditAutoSaveOn)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl9)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl8)
        Me.XtraTabPage1.Controls.Add(Me.SpinEditReminderTime)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl7)
        Me.XtraTabPage1.Controls.Add(Me.CheckEditReminderOn)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl6)
        Me.XtraTabPage1.Controls.Add(Me.ComboBoxDocFormat)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl2)
        Me.XtraTabPage1.Controls.Add(Me.ButtonEditDirectory)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(351, 287)
        Me.XtraTabPage1.Text = "File"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Image = CType(resources.GetObject("LabelControl11.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(285, 149)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem1.Text = "Save Reminder"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.LabelControl11.SuperTip = SuperToolTip1
        Me.LabelControl11.TabIndex = 43
        Me.LabelControl11.ToolTipController = Me.ToolTipController1
        '
        'ToolTipController1
        '
        Me.ToolTipController1.AutoPopDelay = 60000
        Me.ToolTipController1.InitialDelay = 400
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.TopCenter
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Image = CType(resources.GetObject("LabelControl10.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(285, 221)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(24, 24)
        ToolTipTitleItem2.Text = "Autosave Frequency"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = resources.GetString("ToolTipItem2.Text")
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.LabelControl10.SuperTip = SuperToolTip2
        Me.LabelControl10.TabIndex = 42
        Me.LabelControl10.ToolTipController = Me.ToolTipController1
        Me.LabelControl10.Visible = False
        '
        'SpinEditAutoSaveTime
        '
        Me.SpinEditAutoSaveTime.EditValue = New Decimal(New Integer() {2, 0, 0, 0})
        Me.SpinEditAutoSaveTime.Location = New System.Drawing.Point(125, 245)
        Me.SpinEditAutoSaveTime.Name = "SpinEditAutoSaveTime"
        Me.SpinEditAutoSaveTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEditAutoSaveTime.Properties.IsFloatValue = False
        Me.SpinEditAutoSaveTime.Properties.Mask.EditMask = "N00"
        Me.SpinEditAutoSaveTime.Properties.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.SpinEditAutoSaveTime.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpinEditAutoSaveTime.Size = New System.Drawing.Size(51, 20)
        Me.SpinEditAutoSaveTime.TabIndex = 17
        Me.SpinEditAutoSaveTime.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(182, 248)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(127, 13)
        Me.LabelControl4.TabIndex = 18
        Me.LabelControl4.Text = "minutes if file has changed"
        Me.LabelControl4.Visible = False
        '
        'CheckEditAutoSaveOn
        '
        Me.CheckEditAutoSaveOn.EditValue = True
        Me.CheckEditAutoSaveOn.Location = New System.Drawing.Point(20, 245)
        Me.CheckEditAutoSaveOn.Name = "CheckEditAutoSaveOn"
        Me.CheckEditAutoSaveOn.Properties.Caption = "Autosave every"
        Me.CheckEditAutoSaveOn.Size = New System.Drawing.Size(99, 19)
        Me.CheckEditAutoSaveOn.TabIndex = 16
        Me.CheckEditAutoSaveOn.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl9.Location = New System.Drawing.Point(23, 226)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(116, 13)
        Me.LabelControl9.TabIndex = 15
        Me.LabelControl9.Text = "Autosave Frequency"
        Me.LabelControl9.Visible = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl8.Location = New System.Drawing.Point(23, 17)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl8.TabIndex = 14
        Me.LabelControl8.Text = "File Options"
        '
        'SpinEditReminderTime
        '
        Me.SpinEditReminderTime.EditValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.SpinEditReminderTime.Location = New System.Drawing.Point(125, 173)
        Me.SpinEditReminderTime.Name = "SpinEditReminderTime"
        Me.SpinEditReminderTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEditReminderTime.Properties.IsFloatValue = False
        Me.SpinEditReminderTime.Properties.Mask.EditMask = "N00"
        Me.SpinEditReminderTime.Properties.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.SpinEditReminderTime.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpinEditReminderTime.Size = New System.Drawing.Size(51, 20)
        Me.SpinEditReminderTime.TabIndex = 11
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(182, 176)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(127, 13)
        Me.LabelControl7.TabIndex = 13
        Me.LabelControl7.Text = "minutes if file has changed"
        '
        'CheckEditReminderOn
        '
        Me.CheckEditReminderOn.EditValue = True
        Me.CheckEditReminderOn.Location = New System.Drawing.Point(20, 173)
        Me.CheckEditReminderOn.Name = "CheckEditReminderOn"
        Me.CheckEditReminderOn.Properties.Caption = "Remind every"
        Me.CheckEditReminderOn.Size = New System.Drawing.Size(99, 19)
        Me.CheckEditReminderOn.TabIndex = 9
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(23, 154)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(161, 13)
        Me.LabelControl6.TabIndex = 7
        Me.LabelControl6.Text = "Save Reminder in Status Bar"
        '
        'ComboBoxDocFormat
        '
        Me.ComboBoxDocFormat.Location = New System.Drawing.Point(23, 105)
        Me.ComboBoxDocFormat.Name = "ComboBoxDocFormat"
        Me.ComboBoxDocFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxDocFormat.Properties.DropDownRows = 12
        Me.ComboBoxDocFormat.Properties.Items.AddRange(New Object() {"Word 2007 Document (*.docx)", "Rich Text Format (*.rtf)", "Text Files (*.txt)", "HyperText Markup Language Format (*.htm)", "HyperText Markup Language Format (*.html)", "Web Archive, single file (*.mht)", "OpenDocument Text Document (*.odt)", "Microsoft Word Document (*.doc)", "Word XML Document (*.xml)", "Electronic Publication (*.epub)"})
        Me.ComboBoxDocFormat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxDocFormat.Size = New System.Drawing.Size(307, 20)
        Me.ComboBoxDocFormat.TabIndex = 4
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(23, 88)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(123, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Default Document Format"
        '
        'ButtonEditDirectory
        '
        Me.ButtonEditDirectory.Location = New System.Drawing.Point(23, 59)
        Me.ButtonEditDirectory.Name = "ButtonEditDirectory"
        Me.ButtonEditDirectory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEditDirectory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ButtonEditDirectory.Size = New System.Drawing.Size(307, 20)
        Me.ButtonEditDirectory.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(23, 42)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(97, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Default File Location"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.ComboBoxSound)
        Me.XtraTabPage2.Controls.Add(Me.ButtonPlay)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl16)
        Me.XtraTabPage2.Controls.Add(Me.CheckEditPlaySound)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl17)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl14)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl13)
        Me.XtraTabPage2.Controls.Add(Me.CheckEditAsk)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl5)
        Me.XtraTabPage2.Controls.Add(Me.ButtonEditBlocked)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl3)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(351, 287)
        Me.XtraTabPage2.Text = "Speech"
        '
        'ComboBoxSound
        '
        Me.ComboBoxSound.Location = New System.Drawing.Point(66, 38)
        Me.ComboBoxSound.Name = "ComboBoxSound"
        Me.ComboBoxSound.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxSound.Properties.DropDownRows = 15
        Me.ComboBoxSound.Properties.Items.AddRange(New Object() {"Afternoon", "Calligraphy", "Characters", "Cityscape", "Delta", "Festival", "Garden", "Heritage", "Landscape", "Quirky", "Raga", "Savanna", "Sonata", "Standard"})
        Me.ComboBoxSound.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxSound.Size = New System.Drawing.Size(100, 20)
        Me.ComboBoxSound.TabIndex = 50
        '
        'ButtonPlay
        '
        Me.ButtonPlay.Image = CType(resources.GetObject("ButtonPlay.Image"), System.Drawing.Image)
        Me.ButtonPlay.Location = New System.Drawing.Point(271, 36)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.Size = New System.Drawing.Size(56, 23)
        Me.ButtonPlay.TabIndex = 49
        Me.ButtonPlay.Text = "Play"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(172, 41)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl16.TabIndex = 47
        Me.LabelControl16.Text = "when doc changes"
        '
        'CheckEditPlaySound
        '
        Me.CheckEditPlaySound.EditValue = True
        Me.CheckEditPlaySound.Location = New System.Drawing.Point(20, 38)
        Me.CheckEditPlaySound.Name = "CheckEditPlaySound"
        Me.CheckEditPlaySound.Properties.Caption = "Play"
        Me.CheckEditPlaySound.Size = New System.Drawing.Size(75, 19)
        Me.CheckEditPlaySound.TabIndex = 45
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl17.Location = New System.Drawing.Point(23, 17)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(204, 13)
        Me.LabelControl17.TabIndex = 44
        Me.LabelControl17.Text = "Document Modified Feedback Sound"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl14.Location = New System.Drawing.Point(23, 85)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(95, 13)
        Me.LabelControl14.TabIndex = 19
        Me.LabelControl14.Text = "Confidence Level"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl13.Location = New System.Drawing.Point(23, 199)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl13.TabIndex = 18
        Me.LabelControl13.Text = "Blocked Words"
        '
        'CheckEditAsk
        '
        Me.CheckEditAsk.Location = New System.Drawing.Point(20, 153)
        Me.CheckEditAsk.Name = "CheckEditAsk"
        Me.CheckEditAsk.Properties.Appearance.Options.UseTextOptions = True
        Me.CheckEditAsk.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CheckEditAsk.Properties.AutoWidth = True
        Me.CheckEditAsk.Properties.Caption = "Always ask"
        Me.CheckEditAsk.Size = New System.Drawing.Size(75, 19)
        Me.CheckEditAsk.TabIndex = 2
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(23, 108)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(290, 52)
        Me.LabelControl5.TabIndex = 3
        Me.LabelControl5.Text = "You can have the program ask you if you want to accept spoken input that is below " &
    "the Confidence Level setting. Say OK to accept, or continue dictating."
        '
        'ButtonEditBlocked
        '
        Me.ButtonEditBlocked.Location = New System.Drawing.Point(23, 245)
        Me.ButtonEditBlocked.Name = "ButtonEditBlocked"
        Me.ButtonEditBlocked.Size = New System.Drawing.Size(122, 23)
        Me.ButtonEditBlocked.TabIndex = 1
        Me.ButtonEditBlocked.Text = "Edit Blocked Words"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(23, 224)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(236, 13)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Add or remove words from the Blocked Words list"
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.CheckEditAutoReplace)
        Me.XtraTabPage3.Controls.Add(Me.CheckEditTwoCaps)
        Me.XtraTabPage3.Controls.Add(Me.CheckEditCurlyQuotes)
        Me.XtraTabPage3.Controls.Add(Me.CheckEditCap)
        Me.XtraTabPage3.Controls.Add(Me.CheckEditLinks)
        Me.XtraTabPage3.Controls.Add(Me.LabelControl12)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(351, 287)
        Me.XtraTabPage3.Text = "Auto Correction"
        '
        'CheckEditAutoReplace
        '
        Me.CheckEditAutoReplace.Location = New System.Drawing.Point(21, 134)
        Me.CheckEditAutoReplace.Name = "CheckEditAutoReplace"
        Me.CheckEditAutoReplace.Properties.Appearance.Options.UseTextOptions = True
        Me.CheckEditAutoReplace.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.CheckEditAutoReplace.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CheckEditAutoReplace.Properties.AutoHeight = False
        Me.CheckEditAutoReplace.Properties.Caption = "Automatically detect and correct unknown words when there is only one spelling s" &
    "uggestion"
        Me.CheckEditAutoReplace.Size = New System.Drawing.Size(307, 36)
        Me.CheckEditAutoReplace.TabIndex = 22
        '
        'CheckEditTwoCaps
        '
        Me.CheckEditTwoCaps.EditValue = True
        Me.CheckEditTwoCaps.Location = New System.Drawing.Point(21, 89)
        Me.CheckEditTwoCaps.Name = "CheckEditTwoCaps"
        Me.CheckEditTwoCaps.Properties.AutoWidth = True
        Me.CheckEditTwoCaps.Properties.Caption = "Correct two initial capital letters"
        Me.CheckEditTwoCaps.Size = New System.Drawing.Size(174, 19)
        Me.CheckEditTwoCaps.TabIndex = 21
        '
        'CheckEditCurlyQuotes
        '
        Me.CheckEditCurlyQuotes.EditValue = True
        Me.CheckEditCurlyQuotes.Location = New System.Drawing.Point(21, 64)
        Me.CheckEditCurlyQuotes.Name = "CheckEditCurlyQuotes"
        Me.CheckEditCurlyQuotes.Properties.AutoWidth = True
        Me.CheckEditCurlyQuotes.Properties.Caption = "Change regular quotes to curly quotes"
        Me.CheckEditCurlyQuotes.Size = New System.Drawing.Size(207, 19)
        Me.CheckEditCurlyQuotes.TabIndex = 20
        '
        'CheckEditCap
        '
        Me.CheckEditCap.EditValue = True
        Me.CheckEditCap.Location = New System.Drawing.Point(21, 39)
        Me.CheckEditCap.Name = "CheckEditCap"
        Me.CheckEditCap.Properties.AutoWidth = True
        Me.CheckEditCap.Properties.Caption = "Capitalize sentences"
        Me.CheckEditCap.Size = New System.Drawing.Size(120, 19)
        Me.CheckEditCap.TabIndex = 19
        '
        'CheckEditLinks
        '
        Me.CheckEditLinks.EditValue = True
        Me.CheckEditLinks.Location = New System.Drawing.Point(21, 114)
        Me.CheckEditLinks.Name = "CheckEditLinks"
        Me.CheckEditLinks.Properties.AutoWidth = True
        Me.CheckEditLinks.Properties.Caption = "Detect and format hyperlinks"
        Me.CheckEditLinks.Size = New System.Drawing.Size(161, 19)
        Me.CheckEditLinks.TabIndex = 18
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl12.Location = New System.Drawing.Point(23, 17)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl12.TabIndex = 17
        Me.LabelControl12.Text = "Auto Correction Options"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(107, 338)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(201, 338)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        '
        'FormOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 373)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.SpinEditAutoSaveTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditAutoSaveOn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEditReminderTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditReminderOn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxDocFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEditDirectory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.ComboBoxSound.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditPlaySound.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditAsk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        Me.XtraTabPage3.PerformLayout()
        CType(Me.CheckEditAutoReplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditTwoCaps.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditCurlyQuotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditLinks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ButtonOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ButtonEditDirectory As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBoxDocFormat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonEditBlocked As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEditAsk As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SpinEditReminderTime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditReminderOn As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SpinEditAutoSaveTime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditAutoSaveOn As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditAutoReplace As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditTwoCaps As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditCurlyQuotes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditCap As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditLinks As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents ButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ComboBoxSound As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ButtonPlay As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEditPlaySound As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
End Class
