' An options dialog that loads saved user settings into its editors when shown, tracks whether
' anything was changed, and writes the editor values back to My.Settings when OK is pressed.
' Loading assigns editor values, which fires the change handlers, so Shown sets Initializing and
' resets DirtyFlag afterwards to keep those assignments from counting as edits. The change
' handlers set DirtyFlag, and FormClosing uses it to offer saving. SaveAndExit clears the flag
' before closing, so leaving through OK does not prompt.
Imports System.Speech
Imports NHunspell
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports DevExpress.XtraSpellChecker

Public Class FormOptions
    ''' <summary>
    ''' Set by the editors' change handlers and cleared after loading and after saving; FormClosing
    ''' prompts only while it is True.
    ''' </summary>
    Private DirtyFlag As Boolean = False
    ''' <summary>
    ''' Only the sound combo's handler checks this, to skip the sound preview while values are being
    ''' loaded.
    ''' </summary>
    Private Initializing As Boolean = True

    Private Sub FormOptions_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Initializing = True
        'file
        Dim defaultDirectory As String = Trim(My.Settings.DefaultDirectory.ToString)
        ' The stored marker "MyDocuments" stands for the current user's Documents folder and is
        ' resolved to a real path here; any other stored text is used as it is.
        If defaultDirectory = "MyDocuments" Then defaultDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ButtonEditDirectory.Text = defaultDirectory
        ComboBoxDocFormat.EditValue = My.Settings.DefaultDocFormat
        ' These lines copy each checkbox's current state onto its spin editor before the settings
        ' are loaded; if the assignments further down change Checked, the CheckedChanged handlers
        ' recompute Enabled.
        If CheckEditReminderOn.Checked = True Then
            SpinEditReminderTime.Enabled = True
        Else
            SpinEditReminderTime.Enabled = False
        End If
        If CheckEditAutoSaveOn.Checked = True Then
            SpinEditAutoSaveTime.Enabled = True
        Else
            SpinEditAutoSaveTime.Enabled = False
        End If
        CheckEditAutoSaveOn.Checked = My.Settings.AutoSaveOn
        SpinEditAutoSaveTime.Value = My.Settings.AutoSaveTime
        CheckEditReminderOn.Checked = My.Settings.SaveReminderOn
        SpinEditReminderTime.Value = My.Settings.SaveReminderTime
        'speech
        CheckEditAsk.Checked = My.Settings.AskIfLowConfidence
        ' The stored sound name is matched against the combo's items as a string; no preview plays
        ' here because Initializing is still True.
        ComboBoxSound.SelectedItem = My.Settings.FeedbackSound.ToString
        CheckEditPlaySound.Checked = My.Settings.PlayFeedBack
        ' Repeats the PlaySound handler's logic, because that handler does not fire when the
        ' loaded value matches the checkbox's existing state.
        If CheckEditPlaySound.Checked = True Then
            ComboBoxSound.Enabled = True
            ButtonPlay.Enabled = True
        Else : ComboBoxSound.Enabled = False
            ButtonPlay.Enabled = False
        End If
        'auto correction

        CheckEditCap.Checked = My.Settings.OptionCap
        CheckEditTwoCaps.Checked = My.Settings.OptionTwoCaps
        CheckEditCurlyQuotes.Checked = My.Settings.OptionCurlyQuotes
        CheckEditLinks.Checked = My.Settings.OptionLinks
        CheckEditAutoReplace.Checked = My.Settings.OptionAutoReplace
        ' Discards the DirtyFlag values set by handlers that fired during the assignments above,
        ' so an unedited dialog closes without a prompt.
        DirtyFlag = False
        Initializing = False
    End Sub

    Private Sub OpenFolderBrowser(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles ButtonEditDirectory.ButtonClick
        FolderBrowserDialog1.Description = "Select the default location for opening and saving files. Click a folder to select it, then click OK."
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then ButtonEditDirectory.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub ButtonPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPlay.Click
        ' The selected item's text is used as a resource name; Background mode plays the sound
        ' asynchronously so the dialog stays responsive.
        My.Computer.Audio.Play(My.Resources.ResourceManager.GetObject(ComboBoxSound.EditValue.ToString), AudioPlayMode.Background)
    End Sub

    Private Sub ComboBoxSound_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxSound.SelectedIndexChanged
        ' Without this guard, loading the saved sound in Shown would play it and mark the form
        ' dirty.
        If Initializing = True Then Exit Sub
        My.Computer.Audio.Play(My.Resources.ResourceManager.GetObject(ComboBoxSound.EditValue.ToString), AudioPlayMode.Background)
        DirtyFlag = True
    End Sub

    Private Sub CheckEditPlaySound_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEditPlaySound.CheckedChanged
        If CheckEditPlaySound.Checked = True Then
            ComboBoxSound.Enabled = True
            ButtonPlay.Enabled = True
        Else
            ComboBoxSound.Enabled = False
            ButtonPlay.Enabled = False
        End If
        DirtyFlag = True
    End Sub

    Private Sub ButtonEditBlocked_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEditBlocked.Click
        ' Opened modally; changes made in that dialog do not touch this form's DirtyFlag.
        FormBlockedList.ShowDialog()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        SaveAndExit()
    End Sub

    Private Sub SaveAndExit()
        My.Settings.DefaultDirectory = ButtonEditDirectory.Text
        ' The launch form receives the new directory directly as well, so the new path is applied
        ' in memory and not only in the saved settings.
        FormLaunch.DefaultLoadPath = ButtonEditDirectory.Text
        My.Settings.DefaultDocFormat = ComboBoxDocFormat.EditValue.ToString
        My.Settings.AutoSaveOn = CheckEditAutoSaveOn.Checked
        ' SpinEdit values are Decimal and are converted implicitly to the setting's type.
        My.Settings.AutoSaveTime = SpinEditAutoSaveTime.Value
        My.Settings.SaveReminderOn = CheckEditReminderOn.Checked
        My.Settings.SaveReminderTime = SpinEditReminderTime.Value
        My.Settings.AskIfLowConfidence = CheckEditAsk.Checked
        My.Settings.FeedbackSound = ComboBoxSound.EditValue.ToString
        My.Settings.PlayFeedBack = CheckEditPlaySound.Checked

        My.Settings.OptionCap = CheckEditCap.Checked
        My.Settings.OptionTwoCaps = CheckEditTwoCaps.Checked
        My.Settings.OptionCurlyQuotes = CheckEditCurlyQuotes.Checked
        My.Settings.OptionLinks = CheckEditLinks.Checked
        My.Settings.OptionAutoReplace = CheckEditAutoReplace.Checked
        ' Must be cleared before Close, because Close raises FormClosing, which would otherwise
        ' ask again about changes that were just saved.
        DirtyFlag = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Yes saves the values through SaveAndExit, No lets the form close and discards the edits, and
    ''' Cancel sets e.Cancel so the dialog stays open.
    ''' </summary>
    Private Sub FormOptions_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If DirtyFlag = True Then
            Dim result As DialogResult = MessageBox.Show("Do you want to save your changes?", "Save Options", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                SaveAndExit()
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

        End If
    End Sub
    Private Sub ButtonEditDirectory_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditDirectory.EditValueChanged
        DirtyFlag = True
    End Sub

    Private Sub ComboBoxDocFormat_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDocFormat.EditValueChanged
        DirtyFlag = True
    End Sub

    ''' <summary>
    ''' The reminder interval can only be edited while reminders are on; the auto-save pair below
    ''' follows the same rule.
    ''' </summary>
    Private Sub CheckEditReminderOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditReminderOn.CheckedChanged
        DirtyFlag = True
        If CheckEditReminderOn.Checked = True Then
            SpinEditReminderTime.Enabled = True
        Else
            SpinEditReminderTime.Enabled = False
        End If
    End Sub
    Private Sub SpinEditReminderTime_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpinEditReminderTime.EditValueChanged
        DirtyFlag = True
    End Sub

    Private Sub CheckEditAutoSaveOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditAutoSaveOn.CheckedChanged
        DirtyFlag = True
        If CheckEditAutoSaveOn.Checked = True Then
            SpinEditAutoSaveTime.Enabled = True
        Else
            SpinEditAutoSaveTime.Enabled = False
        End If
    End Sub

    Private Sub SpinEditAutoSaveTime_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpinEditAutoSaveTime.EditValueChanged
        DirtyFlag = True
    End Sub


    ''' <summary>
    ''' These remaining handlers only mark the form as changed; the values are read from the
    ''' controls when SaveAndExit runs.
    ''' </summary>
    Private Sub CheckEditAsk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditAsk.CheckedChanged
        DirtyFlag = True
    End Sub

    Private Sub CheckEditCap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditCap.CheckedChanged
        DirtyFlag = True
    End Sub

    Private Sub CheckEditCurlyQuotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditCurlyQuotes.CheckedChanged
        DirtyFlag = True
    End Sub

    Private Sub CheckEditTwoCaps_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditTwoCaps.CheckedChanged
        DirtyFlag = True
    End Sub

    Private Sub CheckEditLinks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditLinks.CheckedChanged
        DirtyFlag = True
    End Sub

    ''' <summary>
    ''' The auto-replace checkbox only marks the form dirty; its value is saved as
    ''' OptionAutoReplace.
    ''' </summary>
    Private Sub CheckEditAutoReplace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEditAutoReplace.CheckedChanged
        DirtyFlag = True
    End Sub


End Class
