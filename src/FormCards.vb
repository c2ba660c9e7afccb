Imports System.IO
Imports System.Net
Imports System.Environment

''' <summary>
''' Collects a registration key, checks it locally and, for the short form, with an online
''' activation service, then turns the resulting activation code into a value that is compared with
''' FormLaunch.ClickOK. Load shows the compact form. Register runs on the button click and either
''' saves the registration to a settings XML file and hides the form, or falls to BadCard, which
''' locks the input, picks a message and enlarges the form. State is shared with FormLaunch: the
''' dig1-dig6 tables, the karray alphabet, the expected value and the CardCheck, UserNameCheck and
''' MachineNameCheck results. After a failure the key box is disabled, so OK is the only way out.
''' </summary>
Public Class FormCards
    Friend ct1 As String = "Thank you for trying out JalleTix." & vbCrLf & vbCrLf & "This evaluation copy will expire in "
    Friend ct2 As String = " days."
    Friend ct3 As String = "Thank you for trying out JalleTix." & vbCrLf & vbCrLf & "This evaluation copy has expired. Click the 'Buy Now!' button to order."
    Friend ct4 As String = "To activate JalleTix, enter the registration key." & vbCrLf & vbCrLf & "You can copy and paste the key from the registration email that was sent to you at the time of purchase."
    ''' <summary>
    ''' Shown when the service gave no reply; it goes with key1, which is displayed in
    ''' TextBoxErrorCode as the error code.
    ''' </summary>
    Friend ct5 As String = "Error: Not connected to the internet." & vbCrLf & vbCrLf & "You must be online to activate the program. If you cannot go online from this computer, go to the Support page at the JalleTix website on another computer. Enter the error code you see below, along with your registration key. You will receive an Activation Code you can use without being online. Just enter the Activation Code in the Registration Key box."
    Friend ct6 As String = "You have no more keys remaining." & vbCrLf & vbCrLf & "The total number of installations that were included with your purchase have been used. For additional installations, you will need to purchase the program. If you have any questions, please use the Support form at the JalleTix website."
    Friend ct7 As String = "Invalid key. Click OK to try again."
    Friend ct8 As String = "Click OK"
    Sub New()

        InitializeComponent()

    End Sub
    Private Sub FormCards_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Height = 211
        ButtonRegister.Enabled = False
        TextBoxKey.Enabled = True
        TextBoxErrorCode.Visible = False
        Label1.Text = ct4
        LabelError.Visible = False

        ' The height is raised to the expanded size only while centering, so a later expansion to
        ' 446 on failure stays centered on the working area.
        Me.Height = 446
        Left = (My.Computer.Screen.WorkingArea.Width - Width) \ 2
        Top = (My.Computer.Screen.WorkingArea.Height - Height) \ 2
        Me.Height = 211
    End Sub

    Private Sub ButtonRegister_Click(sender As Object, e As EventArgs) Handles ButtonRegister.Click
        Call Register()
    End Sub

    Private Sub Register()

        Dim errflag As String
        Dim errarray() As String
        Dim errarray2() As String
        Dim cde1 As String
        Dim dir As String
        Dim dinfo As DirectoryInfo
        Dim i, j As Integer
        Dim key1, send1 As String
        Dim key2 As String
        Dim keyarray() As String
        Dim keyarray2() As String
        Dim keyx As String
        Dim listkey As String
        Dim keycheck, chkcheck As Integer
        Dim text1 As String
        Dim calc0 As Integer
        Dim myRequest As WebRequest
        Dim myResponse As HttpWebResponse
        Dim myStream As Stream
        Dim myReader As StreamReader
        Const msg1 As String = "Registration is complete. Thank you!"

        Dim title As String = "JalleTix"
        Dim style As MsgBoxStyle
        Dim result As MsgBoxResult
        style = MsgBoxStyle.Information

        ' The error code key1 comes from the creation time of the Program Files folder, or of the
        ' common application data folder when that path is empty, so it depends on the machine
        ' rather than on the current time.
        dir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        If dir = "" Then dir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        dinfo = My.Computer.FileSystem.GetDirectoryInfo(dir)
        Dim dt As DateTime = dinfo.CreationTime
        Dim [cdate] As Object = dt.ToOADate
        Dim cdate2 As String = [cdate]
        cdate2 = Replace(cdate2, ".", "")
        ' cdate2 ends up as the last six characters of the OLE Automation date text. Each of them
        ' is mapped through one of the six FormLaunch digit tables in order and appended to key1.
        cdate2 = Microsoft.VisualBasic.Right([cdate], 6)
        key1 = ""
        key1 = key1 & FormLaunch.dig1(Mid(cdate2, 1, 1))         'mid starts counting at 1 not 0
        key1 = key1 & FormLaunch.dig2(Mid(cdate2, 2, 1))
        key1 = key1 & FormLaunch.dig3(Mid(cdate2, 3, 1))
        key1 = key1 & FormLaunch.dig4(Mid(cdate2, 4, 1))
        key1 = key1 & FormLaunch.dig5(Mid(cdate2, 5, 1))
        key1 = key1 & FormLaunch.dig6(Mid(cdate2, 6, 1))

        errflag = "OK"
        key2 = TextBoxKey.Text

        'validate reg key structure

        If Len(key2) = 69 Then
            For i = 7 To 69 - 6 Step 7
                If Mid(key2, i, 1) <> "-" Then
                    errflag = "Bad"
                End If
            Next i
            ' Every character must be a dash, 0-9 (ASCII 48-57) or A-Z (65-90), so lowercase
            ' letters fail.
            For i = 1 To 69
                If Asc(Mid(key2, i, 1)) <> 45 Then
                    If Asc(Mid(key2, i, 1)) < 48 Then
                        errflag = "Bad"
                    ElseIf Asc(Mid(key2, i, 1)) > 90 Then
                        errflag = "Bad"
                    ElseIf Asc(Mid(key2, i, 1)) > 57 And Asc(Mid(key2, i, 1)) < 65 Then
                        errflag = "Bad"
                    End If
                End If
            Next i
            If errflag = "Bad" Then
                errflag = "Bad"
                GoTo BadCard
            End If
            listkey = key2
        ElseIf Len(key2) <> 34 Then
            errflag = "Bad"
            GoTo BadCard
        Else

            ' A 34-character key has dashes at 7, 14, 21 and 28, leaving 26 key characters in
            ' positions 1-30 and a four-character checksum in 31-34.
            For i = 7 To 28 Step 7
                If Mid(key2, i, 1) <> "-" Then
                    errflag = "Bad"
                End If
            Next i
            If errflag = "Bad" Then
                GoTo BadCard
            End If

            chkcheck = 0
            ' chkcheck sums the ASCII codes of the 26 non-dash characters, so it lies between 1248
            ' (all '0') and 2340 (all 'Z') and always has four digits.
            For i = 1 To 30
                If Asc(Mid(key2, i, 1)) <> 45 Then
                    If Asc(Mid(key2, i, 1)) < 48 Then
                        errflag = "Bad"
                    ElseIf Asc(Mid(key2, i, 1)) > 90 Then
                        errflag = "Bad"
                    ElseIf Asc(Mid(key2, i, 1)) > 57 And Asc(Mid(key2, i, 1)) < 65 Then
                        errflag = "Bad"
                    End If
                    If errflag <> "Bad" Then
                        chkcheck = chkcheck + Asc(Mid(key2, i, 1))
                    End If
                End If
            Next i
            If errflag = "Bad" Then
                GoTo BadCard
            End If

            keycheck = 0
            text1 = ""

            ' Each checksum character is stored 20 above the digit it stands for, so a sum of 1500
            ' must appear as 'E' (49+20=69), 'I', 'D', 'D'.
            For i = 31 To 34
                text1 = text1 & Chr(Asc(Mid(key2, i, 1)) - 20)
            Next i

            ' IsNumeric keeps CInt from throwing on a malformed checksum.
            If Not IsNumeric(text1) Then
                errflag = "Bad"
            End If

            If errflag <> "Bad" Then

                keycheck = CInt(text1)

                If chkcheck = keycheck Then
                    errflag = "OK"
                Else
                    errflag = "Bad"
                End If
            End If

            If errflag <> "OK" Then
                GoTo BadCard
            End If

            key2 = TextBoxKey.Text

            'database check:

            Dim errtext(4) As String
            ' The request carries the typed key and key1 as query parameters.
            errtext(0) = "http://www.activation.example/cgi-bin/dwregistration/auth.asp?reg_key="
            errtext(1) = key2
            errtext(2) = "&error_code="
            errtext(3) = key1
            errtext(4) = "&source=ap"

            listkey = errtext(0) & errtext(1) & errtext(2) & errtext(3) & errtext(4)

            send1 = ""

            ' Any network or HTTP failure is swallowed and leaves send1 empty, which is reported
            ' below as Offline.
            Try
                myRequest = WebRequest.Create(listkey)
                myRequest.Credentials = CredentialCache.DefaultCredentials
                myResponse = myRequest.GetResponse()
                myStream = myResponse.GetResponseStream()
                myReader = New StreamReader(myStream)
                send1 = myReader.ReadToEnd
                myReader.Close()
                myStream.Close()
                myResponse.Close()
            Catch ex As Exception
            End Try



            ' Spaces are removed before parsing. An empty reply means offline, and anything under
            ' ten characters is treated as an invalid key.
            cde1 = Replace(send1, " ", "")
            If cde1 = "" Then
                errflag = "Offline"
                GoTo BadCard
            ElseIf Len(cde1) < 10 Then
                errflag = "Bad"
                GoTo BadCard
            End If

            ' The status is the text between the first 'error=' and the next '</p>'. A reply
            ' without 'error=', or with an empty status, is rejected.
            errarray = Split(cde1, "error=", 2)
            If UBound(errarray) < 1 Then
                errflag = "Bad"
                GoTo BadCard
            End If
            errarray2 = Split(errarray(1), "</p>", 2)
            If errarray2(0) = "" Then
                errflag = "Bad"
                GoTo BadCard
            End If

            If cde1 = "NotFound" Or cde1 = "NoMoreKeys" Then
                errflag = cde1
                GoTo BadCard
            ElseIf errarray2(0) <> "OK" Then
                errflag = errarray2(0)
                GoTo BadCard
            End If

            cde1 = errarray2(0)

            'get list of keys
            listkey = send1

            ' The code is taken from send1, the unstripped reply, as the text after 'key=' up to
            ' '</p>'. It must be exactly 69 characters, the same shape as an offline activation
            ' code.
            keyarray = Split(listkey, "key=", 2)
            If UBound(keyarray) < 1 Then
                errflag = "Bad"
                GoTo BadCard
            End If
            keyarray2 = Split(keyarray(1), "</p>", 2)
            If keyarray2(0) = "" Then
                errflag = "Bad"
                GoTo BadCard
            End If

            If Len(keyarray2(0)) <> 69 Then
                errflag = "Bad"
                GoTo BadCard
            Else
                listkey = keyarray2(0)
            End If

        End If


        'decypher the key

        keyx = ""

        ' Each group i is read at positions 7i+1 to 7i+6. A character found in FormLaunch.karray
        ' at index k is shifted down by the matching digit of key1, wrapped into 0-35 and written
        ' back as 0-9 or A-Z. For example, k = 3 with digit 5 gives -2, then 34, then ASCII 89,
        ' 'Y'.
        For i = 0 To 9
            For j = 0 To 5
                If Mid(listkey, (7 * i) + (j + 1), 1) <> "-" Then
                    For k = 0 To 35
                        If FormLaunch.karray(k) = Mid(listkey, (7 * i) + (j + 1), 1) Then
                            ' key1 is read one character per position j, so its first six
                            ' characters must be digits or CInt throws.
                            calc0 = k - CInt(Mid(key1, j + 1, 1))
                            If calc0 < 0 Then
                                calc0 = calc0 + 36
                            End If
                            If calc0 < 10 Then
                                calc0 = calc0 + 48
                            Else
                                calc0 = calc0 + 55
                            End If
                            keyx = keyx & Chr(calc0)
                        End If
                    Next k
                Else
                    keyx = keyx & "-"
                End If
            Next j
            ' Dashes go between groups only, so a code whose characters each match karray once
            ' decodes to 69 characters.
            If i <> 9 Then
                keyx = keyx & "-"
            End If
        Next i

        ' Only an exact match registers; a mismatch falls through to BadCard.
        If keyx = FormLaunch.ClickOK Then

            FormLaunch.CardCheck = True

            result = MsgBox(msg1, style, title)

            Dim x1 As New XElement("Date", Date.Now.ToShortDateString)
            Dim x4 As New XElement("V1", TextBoxKey.Text)
            Dim x5 As New XElement("V2", listkey)
            Dim x3 As New XElement("registration", x4, x5, x1)
            Dim appdir, path As String
            Dim doc4 = New XDocument
            appdir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            path = appdir + "\JalleTix Software\JalleTix Settings.xml"
            ' The settings file is rebuilt and overwritten. It holds one registration element with
            ' the typed key (V1), the decoded activation code (V2) and today's short date.
            doc4 = New XDocument(
            New XDeclaration("1.0", "utf-8", "yes"),
            New XComment("JalleTix application settings"),
            New XElement("settings", ""))
            doc4.Element("settings").Add(x3)
            doc4.Save(path)

            Dim sc As New School

            ' The first eight characters of the user name are stored in FormLaunch together with
            ' their School.FileEncrypt result.
            FormLaunch.UserNameCheck = Microsoft.VisualBasic.Left(My.User.Name, 8)
            FormLaunch.MachineNameCheck = sc.FileEncrypt(FormLaunch.UserNameCheck)

            ' The form is hidden rather than closed, and Exit Sub keeps the success path out of
            ' BadCard.
            Me.Hide()

            Exit Sub
        End If

' BadCard is reached by every GoTo and by a decoded value that does not match. The key box and
' button are disabled here, so the user can only close the form with OK.
BadCard:

            FormLaunch.CardCheck = False

            ButtonRegister.Enabled = False
            TextBoxKey.Enabled = False
            ' Offline shows key1 as the error code to quote when activating from another computer.
            If errflag = "Offline" Then
                Label5.Text = ct5
                TextBoxErrorCode.Visible = True
                LabelError.Visible = True
                TextBoxErrorCode.Text = key1
            ElseIf errflag = "NoMoreKeys" Then
                Label5.Text = ct6
            Else
                Label5.Text = ct7
            End If

            ' The form grows back to the 446-pixel height used when it was centered at load.
            Me.Height = 446

    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' The register button is enabled only while the key box has text.
    ''' </summary>
    Private Sub TextBoxKey_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKey.TextChanged
        If TextBoxKey.Text <> "" Then
            ButtonRegister.Enabled = True
        Else
            ButtonRegister.Enabled = False
        End If

    End Sub
End Class
