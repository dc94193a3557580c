Imports System.Data.SqlClient
''' <summary>
''' Login form for the application. It lists operators, checks the typed password against the
''' Operator table and records logins and logouts. It also handles password changes, picking the
''' financial year and seeding default SecurityMast rows for the menus.
''' </summary>
Public Class frmSKSUNMAIN
    ''' <summary>
    ''' Text of the first error caught while the menu tree is scanned. It is cleared for each
    ''' top-level menu so that GenerateSecurity can tell whether that menu's scan failed.
    ''' </summary>
    Dim ErrDesc As String
    ''' <summary>
    ''' Set True when ScanSubItems or ScanSubMenuItems reaches the end of its loop and False when
    ''' either one jumps to its error label. Callers test it together with ErrDesc after each scan.
    ''' </summary>
    Dim ScanMenu As Boolean
    ''' <summary>
    ''' Command tied to the GenerateSecurity connection and transaction. Every SecurityMast insert
    ''' from GenerateSecurity and the scan methods runs through it, so all of them commit or roll
    ''' back together.
    ''' </summary>
    Dim StrsqlN As System.Data.SqlClient.SqlCommand
    Dim StrsqlTN As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' Tag of the top-level menu being processed. The Tag is used as the ControlCode of its
    ''' SecurityMast row.
    ''' </summary>
    Dim StrMnuName As String
    ''' <summary>
    ''' Text of the second-level parent menu under the current top-level menu. The scan methods
    ''' write it as SubMenuName, and it is empty for items directly under the top level.
    ''' </summary>
    Dim StrSubMenuText As String
    ''' <summary>
    ''' Text of the current top-level menu. It is written as MainMenuName on every row inserted for
    ''' that menu's subtree.
    ''' </summary>
    Dim StrMnuText As String
    Dim R As Integer
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    ''' <summary>
    ''' StrColumn and StrInsert are built in parallel, one column name and one value at a time. They
    ''' must keep the same order and count or the insert statement will not line up.
    ''' </summary>
    Dim StrColumn As String
    Dim StrInsert As String
    ''' <summary>
    ''' Transaction begun on the private main connection in GenerateSecurity.
    ''' CloseSecurityConnections also reads it, so it lives at form level rather than as a local.
    ''' </summary>
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim StrPass As Boolean
    ''' <summary>
    ''' Password as the code actually collects it. The KeyDown handlers build it from shifted key
    ''' codes instead of reading the textbox. It is copied into the hidden set-boxes and then
    ''' cleared.
    ''' </summary>
    Dim b As String
    Dim EntMode As Integer
    Dim SkCon As String
    Dim lblEOperCode As Double
    Dim lblEControlCode As String
    Dim j As Integer
    Dim fs As FileAttribute
    Dim i As Integer
    ''' <summary>
    ''' Command object shared by the handlers on the form. Each use replaces it with a new command
    ''' bound to MainCon.
    ''' </summary>
    Public CmdDataSet As New System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' Reader shared by several handlers. Each new ExecuteReader overwrites it.
    ''' </summary>
    Public Rs As System.Data.SqlClient.SqlDataReader
    Dim CHKNOS As Double
    Public StrSql As System.Data.SqlClient.SqlCommand
    Public StrSqlT As System.Data.SqlClient.SqlCommand
    Public RSS As System.Data.SqlClient.SqlDataReader

    Private Sub frmSKSUNMAIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labels are moved onto PictureBox1 because in WinForms a Transparent BackColor shows
        ' the parent's background. Without this they would show the form colour instead of the
        ' picture.
        LBLUSERNAME.Parent = PictureBox1
        LBLUSERNAME.BackColor = Color.Transparent
        lblusercode.Parent = PictureBox1
        lblusercode.BackColor = Color.Transparent
        ' Fixed release caption that is shown in this form's title and in MainForm's title.
        TimeCaption = "13/Oct/2021      06:10:13 PM"
        ' Opening the file for Output and closing it at once leaves operator.txt empty. It gets a
        ' line only after a successful login in ENT.
        FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
        FileClose(1)
        RunOpt = True
        SKPer.SKPerMision(compcode)
        ' For a DEMO permission result the license check is skipped, unless compcode is ANNA1. In
        ' every other case RetCompany must return True or the application ends after showing the
        ' key.
        If SKPer.RetComP = "DEMO" And UCase(Trim(compcode)) <> "ANNA1" Then
        Else
            If RetCompany(compcode) = False Then
                MsgBox(" Pyrated Version " & vbCrLf & " Your License Key (" & Trim(compcode) & SKCompID & ") " & vbCrLf & " Please Contact " & vbCrLf & " S.Solsatro 9000000000")
                End
            End If
        End If
        lblcompname.Text = Trim(COM)
        Dim RS As SqlDataReader
        ' Reads the branch name for the current company. If no Branch row matches,
        ' DefaultBranchName keeps its earlier value.
        RS = SKDATA("Select * from Branch where compcode='" & UCase(Trim(compcode)) & "'", MainCon)
        If RS.Read Then
            DefaultBranchName = RS("Branch") & ""
        End If
        LblBranchName.Text = DefaultBranchName
        ' The form title and the MainForm title are both rebuilt from TRANDB, the release caption
        ' and the branch name. MainForm's title also carries the server and the user name label.
        Text = " LANVALIO   SOFTWARE  9000000000 (" & TRANDB & ")                                   Release   " & TimeCaption & "   [" & DefaultBranchName & "]"
        MainForm.Text = " LANVALIO SOFTWARE SERVICES 9000000000 (" & TRANDB & " - " & server & ")    Release   " & TimeCaption & "   " & MainForm.lblUserName.Text & "   [" & DefaultBranchName & "]"
        Me.Refresh()
        Dim STRCOMBO As ComboBox
        STRCOMBO = cbouser
        Dim QRY As String
        Dim RS1 As SqlDataReader
        QRY = ""
        ' When DEFAULTBRANCHCODE is non-zero, the operator list is narrowed. It keeps operators
        ' with OperLevel 'Y' plus those with an open OperDepartMent row (empty EndDate, De not
        ' 'Y') in that branch. For example, 2 adds "Branch in(2)" to the subquery.
        DefaultBranch = Val(SKPARAMCONTROL("DEFAULTBRANCHCODE", "ParamLong"))
        If Val(DefaultBranch) <> 0 Then
            QRY = " and (isnull(OperLevel,'')='Y' or Oper_Code in(Select Oper_Code from OperDepartMent where Branch in(" & Val(DefaultBranch) & ")  and isnull(EndDate,'')='' and isnull(De,'')<>'Y')) "
        End If
        CmdDataSet = New SqlClient.SqlCommand("Select OperName from Operator with (nolock) where isnull(active,'')<>'N' " & QRY & " order by Opername", MainCon)
        ' MainCon is shared, so it is closed first if it is in any other state. Opening it fresh
        ' avoids running into a reader still left open on it by an earlier call.
        If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
        CmdDataSet.Connection.Open()
        CmdDataSet.ExecuteNonQuery()
        RS1 = CmdDataSet.ExecuteReader
        ' Fills the combo with active operator names in alphabetical order.
        Do While RS1.Read
            STRCOMBO.Items.Add(RS1("opername"))
        Loop
        ' Preselects the first name alphabetically so Enter can go straight on to the password.
        If STRCOMBO.Items.Count > 0 Then
            STRCOMBO.Text = STRCOMBO.Items(0)
        End If
        STRCOMBO = Nothing
    End Sub

    Sub showall()
SKSKIP:
    End Sub

    ''' <summary>
    ''' Logout path. It writes an 'O' row to OperatorLog and clears the operator's Lok flag, then
    ''' empties operator.txt, restores the screen resolution and ends. If either database write
    ''' fails, the form stays open so the user can retry.
    ''' </summary>
    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        ' With a UserCode of 0 nobody has logged in yet, so the database writes are skipped and
        ' only the local cleanup and exit run.
        If Val(UserCode) <> 0 Then

            ' UpTime is built from unpadded parts, so 9:05:07 is stored as 9:5:7. Single quotes in
            ' the user name are doubled so the literal stays intact.
            If SKCREATE("Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks) values ('" & Replace(Trim(UserName), "'", "''") & "'," & Val(UserCode) & ",'" & Format(ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(Node_Id) & "','O','LOGOUT')", MainCon) Then
            Else
                MsgBox("LogOut Failure Kindly Retry")
                Exit Sub
            End If
            If SKCREATE("Update Operator set Lok='' where Oper_Code=" & Val(UserCode), MainCon) Then
            Else
                MsgBox("LogOut Failure Kindly Retry")
                Exit Sub
            End If
        End If
        FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
        FileClose(1)
        ' DispSet must have the form width*height. For "1024*768", the part before '*' gives 1024
        ' and the part after gives 768.
        If Trim(DispSet) <> "" Then
            strwidth = Val(Mid(Trim(DispSet), 1, InStr(Trim(DispSet), "*") - 1))
            strheight = Val(Mid(Trim(DispSet), InStr(Trim(DispSet), "*") + 1))
        End If
        ' The resolution is changed only when both parts parse to non-zero numbers.
        If Val(strwidth) <> 0 And Val(strheight) <> 0 Then
            changeRes(strwidth, strheight)
        End If
        End
    End Sub

    Private Sub txtpassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpassword.Enter
        txtpassword.BackColor = System.Drawing.Color.Aqua
        txtpassword1.BackColor = System.Drawing.Color.Aqua
    End Sub

    ''' <summary>
    ''' The password is captured from the key codes here rather than from txtpassword.Text. Enter
    ''' submits, Escape offers to exit, Backspace drops the last captured character, and every other
    ''' key is encoded and appended to b.
    ''' </summary>
    Private Sub txtpassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword.KeyDown
        On Error GoTo ERR1
        Dim kk As String
        If e.KeyCode = Keys.Enter Then
            ' E1 and SKClick keep these key arguments for later use. ENT passes SKClick to the
            ' security menu handlers, and ENT1 replays E1 into cbouser_KeyDown.
            E1 = e
            SKClick = e
            ' The encoded password is moved into the hidden txtpasswordset box, because ENT
            ' compares that box with operpass.
            txtpasswordset.Text = b
            Call ENT()
            b = Nothing
        ElseIf e.KeyCode = Keys.Escape Then
            Dim CHK As String
            CHK = MsgBox("DO YOU WANT EXIT", MsgBoxStyle.YesNo)
            ' A MsgBox result of 6 is Yes. The exit path here matches cmdexit_Click but without
            ' the logout log and the Lok update.
            If CHK = 6 Then
                FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                FileClose(1)
                If Trim(DispSet) <> "" Then
                    strwidth = Val(Mid(Trim(DispSet), 1, InStr(Trim(DispSet), "*") - 1))
                    strheight = Val(Mid(Trim(DispSet), InStr(Trim(DispSet), "*") + 1))
                End If
                If Val(strwidth) <> 0 And Val(strheight) <> 0 Then
                    changeRes(strwidth, strheight)
                End If
                End
            End If
            Exit Sub
        Else
            If e.KeyCode = Keys.Back Then
                ' Backspace shortens only the captured string b. The Len check keeps an empty b
                ' from being cut to a negative length.
                If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
                Exit Sub
            End If
            ' Digit keys get an extra 48. For example, '1' (key code 49) becomes 49+138+48 = 235,
            ' while 'A' (65) becomes 65+138 = 203. Passwords stored in operpass must be in this
            ' encoded form for ENT to match.
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                kk = e.KeyCode + 138 + 48
            Else
                kk = e.KeyCode + 138
            End If
            ' Codes above 255 go through ChrW. For example, key code 186 becomes 186+138 = 324.
            b = b & If(kk > 255, ChrW(kk), Chr(kk))
        End If
        Exit Sub
ERR1:
        MsgBox(Err.Description)
    End Sub

    Private Sub txtpassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpassword.Leave
        txtpassword.BackColor = System.Drawing.Color.White
        txtpassword1.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Completes a login. It clears this node's ViewMaster rows, loads the duplicate-customer-name
    ''' setting and checks the user name and captured password. On a match it writes the session
    ''' token, blocks a second concurrent login, logs the login, locks the operator and builds the
    ''' menus.
    ''' </summary>
    Private Sub ENT()
        
        SKCREATE("Delete From ViewMaster where Node_Id='" & Trim(Node_Id) & "'", MainCon)
        DublicateCusNameAllow = False
        Dim RS As SqlDataReader
        ' DublicateCusNameAllow is True only when that ParamControl row exists with ParamText 'Y'.
        ' It is reset to False first so a missing row turns it off.
        RS = SKDATA("Select * From ParamControl where ParamCode='CUSTNAMEDUBLICATEALLOW' and isnull(ParamText,'')='Y'", MainCon)
        If RS.Read Then
            DublicateCusNameAllow = True
        End If
        RS.Close()
        FormCode = 0
        ViewCode = 0
        ' Both the name and the password are passed as parameters. Inactive operators (active =
        ' 'N') never match.
        CmdDataSet = New SqlCommand("SELECT * FROM operator WHERE isnull(active,'')<>'N' and operNAME=@OperName and operpass=@OperPass", MainCon)
        CmdDataSet.Parameters.AddWithValue("@OperName", Trim(cbouser.Text))
        CmdDataSet.Parameters.AddWithValue("@OperPass", txtpasswordset.Text)
        If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
        CmdDataSet.Connection.Open()
        CmdDataSet.ExecuteNonQuery()
        RS = CmdDataSet.ExecuteReader
        If RS.Read Then
            panellogin.Visible = False
            txtpassword.Text = Nothing
            txtpasswordset.Text = Nothing
            ' After a successful login, operator.txt gets one line. Each character of today's
            ' upper-cased date plus a suffix has its code multiplied by 13/8 and is turned back
            ' into a character.
            FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
            Dim MyDate As Date = Today
            Dim MyPassword As String = UCase(MyDate.ToString("dd/MMM/yyyy") & "SKRR")
            Dim MyModifiedPassword As String = ""
            For i As Double = 1 To Len(MyPassword)
                Dim AnotherCharacter = Chr((Asc(Mid$(MyPassword, i, 1)) * 13 / 8))
                MyModifiedPassword += AnotherCharacter
            Next
            PrintLine(1, MyModifiedPassword)
            FileClose(1)
            LBLUSERNAME.Visible = True
            lblusercode.Visible = True
            LBLUSERNAME.Text = RS("opername")
            lblusercode.Text = Val(RS("oper_code"))
            UserCode = Val(RS("oper_code"))
            UserName = RS("opername")
            ' If Lok is already 'Y' the user is warned. Operators without OperLevel 'Y' are then
            ' stopped by ending the application, while OperLevel 'Y' operators carry on.
            If UCase(Trim(RS("Lok") & "")) = "Y" Then
                MsgBox("This User [" & Trim(UserName) & "] Already LogIn")
                If UCase(Trim(RS("OperLevel") & "")) <> "Y" Then End
            End If
            RS = SKDATA("Select * from Branch where compcode='" & UCase(Trim(compcode)) & "'", MainCon)
            If RS.Read Then
                DefaultBranchName = RS("Branch") & ""
            End If
            LblBranchName.Text = DefaultBranchName
            Text = " LANVALIO   SOFTWARE 9000000000  (" & TRANDB & ")                                   Release    " & TimeCaption & "   [" & DefaultBranchName & "]"
            MainForm.Text = " LANVALIO SOFTWARE SERVICES 9000000000 (" & TRANDB & " - " & server & ")    Release   " & TimeCaption & "   " & UserName & "   [" & DefaultBranchName & "]"
            Me.Refresh()
            ' LicenseValidDays is the whole-day gap from the server date to MainForm.DtpToDate.
            ' For example, a server date of the 10th and a to-date of the 12th give 2, which is 3
            ' or fewer, so the renewal notice appears. Zero and negative values also show it.
            DtpFrDate.Value = Format(ServerDate, "dd/MMM/yyyy")
            LicenseValidDays = DateDiff(DateInterval.Day, DtpFrDate.Value, MainForm.DtpToDate.Value)
            If LicenseValidDays <= 3 Then
                MsgMessage = "Renewal   " & LicenseValidDays & "   Days Left"
                MsgTitle = "S.Solsatro"
                MsgShow = "1"
                FrmMsgBox.ShowDialog()
            End If
            ' The login is recorded with INOUT 'I' and then Lok is set to 'Y' for the operator. If
            ' either write fails, the application ends.
            If SKCREATE("Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks) values ('" & Replace(Trim(UserName), "'", "''") & "'," & Val(UserCode) & ",'" & Format(ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(Node_Id) & "','I','LOGIN')", MainCon) Then
                If SKCREATE("Update Operator set Lok='Y' where Oper_Code=" & Val(UserCode), MainCon) Then Else MsgBox("Invalid Operator Creation") : End
            Else
                MsgBox("Login Failure") : End
            End If
            ' Menus are set up for the user's code. Then, with MainVisible raised, the security
            ' master is opened through its menu handler and closed again straight away, and
            ' MainVisible is lowered before the exit menu and the timer are enabled.
            MenuVisible(Val(UserCode))
            MainVisible = True
            MainForm.VISIBLES()
            MainForm.Picture1.Visible = True
            MainForm.MnuSecurityMaster_Click(MainForm.MnuSecurityMaster, SKClick)
            FrmSecurity.CmdExit_Click(FrmSecurity.CmdExit, SKClick)
            MainVisible = False
            MainForm.MnuExits.Visible = True
            MainForm.Timer1.Enabled = True
        Else
            ' On a failed match both password boxes are cleared. The captured string b is cleared
            ' by the caller after ENT returns.
            MsgBox("Sorry Invalid Password", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "SkSun Message")
            txtpassword.Text = Nothing
            txtpasswordset.Text = Nothing
            txtpassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Changes a password. It re-checks the old captured password in txtpasswordset and updates
    ''' OperPass to the new captured value in TxtPasswordSet1, then replays the saved Enter key into
    ''' cbouser_KeyDown so focus goes back to the login password box.
    ''' </summary>
    Private Sub ENT1()
        CmdDataSet = New SqlCommand("SELECT * FROM operator WHERE isnull(active,'')<>'N' and operNAME=@OperName and operpass=@OperPass", MainCon)
        CmdDataSet.Parameters.AddWithValue("@OperName", Trim(cbouser.Text))
        CmdDataSet.Parameters.AddWithValue("@OperPass", txtpasswordset.Text)
        If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
        CmdDataSet.Connection.Open()
        CmdDataSet.ExecuteNonQuery()
        Rs = CmdDataSet.ExecuteReader
        If Rs.Read Then
            ' The reader is closed before the update runs, because it holds the shared MainCon.
            Rs.Close()
            Dim PassUpdated As Boolean = False
            ' The WHERE clause repeats the name and old-password match. This means the update only
            ' touches the row that was just verified.
            Dim UpdCmd As New SqlCommand("Update Operator set OperPass=@NewPass WHERE isnull(active,'')<>'N' and operNAME=@OperName and operpass=@OperPass", MainCon)
            UpdCmd.Parameters.AddWithValue("@NewPass", TxtPasswordSet1.Text)
            UpdCmd.Parameters.AddWithValue("@OperName", Trim(cbouser.Text))
            UpdCmd.Parameters.AddWithValue("@OperPass", txtpasswordset.Text)
            Try
                ' The connection is reopened only when it is not already open. Any exception from
                ' the update just marks the change as failed.
                If UpdCmd.Connection.State <> ConnectionState.Open Then
                    If UpdCmd.Connection.State <> ConnectionState.Closed Then UpdCmd.Connection.Close()
                    UpdCmd.Connection.Open()
                End If
                UpdCmd.ExecuteNonQuery()
                PassUpdated = True
            Catch ex As Exception
                PassUpdated = False
            End Try
            If PassUpdated Then
                txtpassword.Text = Nothing
                txtpasswordset.Text = Nothing
                txtpassword1.Text = Nothing
                TxtPasswordSet1.Text = Nothing
                MsgBox("Sucessfully Change Your Password")
                ' E1 was set by the Enter key in txtpassword1_KeyDown, so its KeyCode is 13.
                ' cbouser_KeyDown therefore takes the validation branch and focuses txtpassword.
                Call cbouser_KeyDown(cbouser, E1)
            Else
                MsgBox("Failure")
                txtpassword1.Text = Nothing
                TxtPasswordSet1.Text = Nothing
                txtpassword1.Focus()
            End If
        Else
            MsgBox("Sorry Invalid Password", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "SkSun Message")
            txtpassword.Text = Nothing
            txtpasswordset.Text = Nothing
            txtpassword1.Text = Nothing
            TxtPasswordSet1.Text = Nothing
            txtpassword.Focus()
        End If
    End Sub

    Private Sub cbouser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbouser.Enter
        cbouser.BackColor = System.Drawing.Color.Aqua
    End Sub

    ''' <summary>
    ''' Escape (27) offers to exit after restoring the screen resolution. Enter (13) moves to the
    ''' password box when a name is present.
    ''' </summary>
    Private Sub cbouser_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cbouser.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            Dim msgboxresultval As Object
            msgboxresultval = MsgBox("DO YOU WANT EXIT", MsgBoxStyle.YesNo)
            If msgboxresultval = MsgBoxResult.Yes Then
                If Trim(DispSet) <> "" Then
                    strwidth = Val(Mid(Trim(DispSet), 1, InStr(Trim(DispSet), "*") - 1))
                    strheight = Val(Mid(Trim(DispSet), InStr(Trim(DispSet), "*") + 1))
                End If
                If Val(strwidth) <> 0 And Val(strheight) <> 0 Then
                    changeRes(strwidth, strheight)
                End If
                End
            End If
        End If
        If KeyAscii = 13 Then
            If Trim(cbouser.Text) <> "" Then
                txtpassword.Text = Nothing
                txtpassword.Focus()
            Else
                MsgBox("Please Enter operName", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "SkSun Message")
                cbouser.Focus()
            End If
        End If
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub cbouser_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cbouser.KeyUp
    End Sub

    '**=========================================================================
    ' PURPOSE  : ON LOST FOCUS, RESTORE BACKGROUND COLOR TO WHITE
    '          : SUPPRESS CHANGES DUE TO COLOR SCHEME
    '**=========================================================================

    Private Sub cbouser_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cbouser.Leave
        cbouser.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Enter or Tab confirms that the typed name is an active operator. The same branch filter as
    ''' the form load is applied, so a name outside the default branch is rejected even if it
    ''' exists.
    ''' </summary>
    Private Sub cbouser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbouser.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 9 Then
            Dim QRY As String
            QRY = ""
            DefaultBranch = Val(SKPARAMCONTROL("DEFAULTBRANCHCODE", "ParamLong"))
            If Val(DefaultBranch) <> 0 Then
                QRY = " and (isnull(OperLevel,'')='Y' or Oper_Code in(Select Oper_Code from OperDepartMent where Branch in(" & Val(DefaultBranch) & ")  and isnull(EndDate,'')='' and isnull(De,'')<>'Y')) "
            End If
            CmdDataSet = New SqlCommand("Select OperName from Operator with (nolock) where isnull(active,'')<>'N' and OperName=@OperName " & QRY & " ", MainCon)
            CmdDataSet.Parameters.AddWithValue("@OperName", Trim(cbouser.Text))
            ' This is the same close-before-open step used elsewhere, so the shared connection
            ' starts fresh before the new command runs.
            If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
            If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
            CmdDataSet.Connection.Open()
            CmdDataSet.ExecuteNonQuery()
            Rs = CmdDataSet.ExecuteReader
            If Rs.Read Then
                txtpassword.Text = ""
                txtpassword.Focus()
            Else
                MsgBox("Invalid UserName")
                cbouser.Focus()
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 works only for one specific user name. It asks for a password through FrmMsgBox
            ' in masked input mode.
            If cbouser.Text = "SOLSATRO.S" Then
                MsgReturn = ""
                MsgMessage = "Enter Password"
                MsgTitle = "S.Solsatro"
                FrmMsgBox.TxtInput.PasswordChar = "*"
                FrmMsgBox.TxtInput.Text = ""
                MsgShow = "3"
                FrmMsgBox.ShowDialog()
                ' The mask is cleared after the dialog closes, so later uses of the shared
                ' FrmMsgBox input show plain text.
                FrmMsgBox.TxtInput.PasswordChar = Nothing
                If Trim(UCase(MsgReturn)) <> "YOUR_SETUP_PASSWORD" Then
                    MsgBox("Invalid Password")
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else
                MsgBox("Invalid User")
                Exit Sub
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Button path for login. It passes the captured password to ENT just as Enter in txtpassword
    ''' does, but it does not set E1.
    ''' </summary>
    Private Sub cmdlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlogin.Click
        txtpasswordset.Text = b
        SKClick = e
        Call ENT()
        b = Nothing
    End Sub

    '**=========================================================================
    ' PURPOSE  :  WHEN A KEY HAS PRESSED, IF IT IS 'ESC' OR 'ENTER',
    '            FUNCTION WILL RESPOND BY PROVIDING CORRESPONDING
    '            CONFIRMATION. OTHER KEY ARE ACCEPTED EVEN TAB.
    '**=========================================================================

    Private Sub CBOMASTER_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBOMASTER.KeyDown
        ' Escape asks for confirmation, then empties operator.txt and ends the application.
        If e.KeyCode = 27 Then
            If MsgBox("Are U Sure Exit", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                FileClose(1)
                End
            End If
        ElseIf e.KeyCode = 13 Then
            ' The text after the first backtick is treated as a program name. For
            ' "Accounts`SKACC", InStr gives 9, Mid from 10 gives "SKACC", and its first two
            ' characters "SK" cause SKCurDir\SKACC.EXE to be launched minimised. Without a
            ' backtick InStr gives 0 and the whole text is used.
            If LSet(Mid(CBOMASTER.Text, InStr(CBOMASTER.Text, "`", CompareMethod.Text) + 1), 2) = "SK" Then
                If Dir(SKCurDir & "\" & Mid(CBOMASTER.Text, InStr(CBOMASTER.Text, "`", CompareMethod.Text) + 1) & ".EXE") <> "" Then
                    Call Shell(SKCurDir & "\" & Mid(CBOMASTER.Text, InStr(CBOMASTER.Text, "`", CompareMethod.Text) + 1) & ".EXE", AppWinStyle.MinimizedFocus)
                Else
                    MsgBox(SKCurDir & "\" & Mid(CBOMASTER.Text, InStr(CBOMASTER.Text, "`", CompareMethod.Text) + 1) & ".EXE   File Not Found")
                End If
                Exit Sub
            End If
            If Trim(CBOMASTER.Text) = "EXIT" Then
                If MsgBox("Are U Sure Exit", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                    FileClose(1)
                    End
                End If
            End If
            If Trim(CBOMASTER.Text) = "LOGIN" Then
                CBOMASTER.Visible = False
                panellogin.Visible = True
                cbouser.Focus()
                Exit Sub
            End If
            If Trim(CBOMASTER.Text) = "OPERATOR" Then
            End If
            ' Lists active years from sksunyear, oldest first, into LSTYEAR. The Rno column has
            ' width 0, so it is hidden but still stored as the item text.
            If Trim(CBOMASTER.Text) = "YEAR SELECT" Then
                Dim LSTYEAR As ListView
                LSTYEAR = Me.LSTYEAR
                CmdDataSet = New SqlClient.SqlCommand("select * from sksunyear where isnull(active,'')<>'N' order by fromdate", MainCon)
                If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
                CmdDataSet.Connection.Open()
                CmdDataSet.ExecuteNonQuery()
                Rs = CmdDataSet.ExecuteReader
                YearFrame.Visible = True
                LSTYEAR.Clear()
                LSTYEAR.Columns.Add("Rno", 0, HorizontalAlignment.Center)
                LSTYEAR.Columns.Add("FromDate", 125, HorizontalAlignment.Center)
                LSTYEAR.Columns.Add("Todate", 125, HorizontalAlignment.Center)
                i = 0
                If Rs.Read Then
                    Do
                        LSTYEAR.Items.Add(Rs("rno"))
                        ' SubItems.Add creates the subitem and its Text is then overwritten. The
                        ' From date ends up at SubItems(1) and the To date at SubItems(2), which
                        ' is where cmdyearselect_Click reads them. A null date shows as empty.
                        LSTYEAR.Items(i).SubItems.Add(0).Text = IIf(Rs("fromdate") & "" = "", "", CDate(Rs("fromdate")).ToString("dd/MMM/yyyy"))
                        LSTYEAR.Items(i).SubItems.Add(1).Text = IIf(Rs("todate") & "" = "", "", CDate(Rs("todate")).ToString("dd/MMM/yyyy"))
                        i = i + 1
                    Loop While Rs.Read
                    LSTYEAR.Focus()
                    Exit Sub
                Else
                    ' With no active year rows, the frame is hidden again and the user is told to
                    ' set up years.
                    YearFrame.Visible = False
                    MsgBox("Please Set Year Your Main Database")
                End If
                LSTYEAR = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen year. It keeps the setup-file entry from year.txt, rewrites the file with
    ''' the new dates, reconnects through consett and refreshes the branch and titles when DbAttach
    ''' reports success.
    ''' </summary>
    Private Sub cmdyearselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdyearselect.Click
        Dim RS As SqlDataReader
        Dim getcontent As String
        Dim NoFree As Double
        Dim setup As String = Nothing
        Dim g As ListView = LSTYEAR
        ' Nothing happens unless a row is selected.
        If LSTYEAR.SelectedItems.Count = 0 Then Exit Sub
        FrDate = Trim(LSTYEAR.SelectedItems(0).SubItems(1).Text)
        ToDate = Trim(LSTYEAR.SelectedItems(0).SubItems(2).Text)
        FileOpen(1, SKCurDir & "\year.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Default, Len(1))
        NoFree = 0
        Do While EOF(1) = False
            NoFree = NoFree + 1
            getcontent = LineInput(1)
            ' Only the third line of year.txt is kept, from character 13 onward. That skips the
            ' 12-character label "Setup file :". If the file has fewer than three lines, setup
            ' stays Nothing and an empty entry is written back.
            If NoFree = 3 Then setup = Mid(Trim(getcontent), 13)
        Loop
        FileClose(1)
        FileOpen(1, SKCurDir & "\year.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
        ' Each label is padded to 12 characters, the same width that is skipped when the file is
        ' read back.
        PrintLine(1, "From Date  :" & FrDate.ToString("dd/MMM/yyyy"))
        PrintLine(1, "To Date    :" & ToDate.ToString("dd/MMM/yyyy"))
        PrintLine(1, "Setup file :" & setup)
        FileClose(1)
        ' consett reads the new year and sets DbAttach. The success branch depends on that flag
        ' being current after this call.
        consett(False)
        If DbAttach = True Then
            MsgBox("Year Selection Success")
            RS = SKDATA("Select * from Branch where compcode='" & UCase(Trim(compcode)) & "'", MainCon)
            If RS.Read Then
                DefaultBranchName = RS("Branch") & ""
            End If
            LblBranchName.Text = DefaultBranchName
            Text = " LANVALIO   SOFTWARE  9000000000 (" & TRANDB & ")                                   Release   " & TimeCaption & "   [" & DefaultBranchName & "]"
            MainForm.Text = " LANVALIO   SOFTWARE  9000000000 (" & TRANDB & ")                                   Release   " & TimeCaption & "   " & LBLUSERNAME.Text & "   [" & DefaultBranchName & "]"
            Me.Refresh()
            ' On success the year frame is closed through the same handler as its exit button,
            ' which also minimises this form.
            cmdyearexit_Click(cmdyearexit, e)
        Else
            MsgBox("Failure This Selection")
            g.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Hides the year list, minimises this form and shows MainForm's picture again.
    ''' </summary>
    Private Sub cmdyearexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdyearexit.Click
        YearFrame.Visible = False
        Me.WindowState = FormWindowState.Minimized
        MainForm.Picture1.Visible = True
    End Sub

    Private Sub CBOMASTER_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOMASTER.SelectedIndexChanged

    End Sub

    Private Sub LSTYEAR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LSTYEAR.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Does the same as the YEAR SELECT branch of CBOMASTER_KeyDown, but with the newest year
    ''' first. It counts the rows with i so that an empty result hides the frame.
    ''' </summary>
    Sub cmdyear()
        Dim g As ListView
        g = LSTYEAR
        CmdDataSet = New SqlClient.SqlCommand("select * from sksunyear where isnull(active,'')<>'N' order by fromdate desc", MainCon)
        If CmdDataSet.Connection.State <> ConnectionState.Closed Then CmdDataSet.Connection.Close()
        CmdDataSet.Connection.Open()
        CmdDataSet.ExecuteNonQuery()
        Rs = CmdDataSet.ExecuteReader
        YearFrame.Visible = True
        g.Clear()
        g.Columns.Add("Rno", 0, HorizontalAlignment.Center)
        g.Columns.Add("FromDate", 125, HorizontalAlignment.Center)
        g.Columns.Add("Todate", 125, HorizontalAlignment.Center)
        i = 0
        Do While Rs.Read
            g.Items.Add(Rs("rno"))
            g.Items(i).SubItems.Add(0).Text = IIf(Rs("fromdate") & "" = "", "", CDate(Rs("fromdate")).ToString("dd/MMM/yyyy"))
            g.Items(i).SubItems.Add(1).Text = IIf(Rs("todate") & "" = "", "", CDate(Rs("todate")).ToString("dd/MMM/yyyy"))
            i = i + 1
        Loop
        If i = 0 Then
            YearFrame.Visible = False
            MsgBox("Please Set Year Your Main Database")
        Else
            g.Focus()
            Exit Sub
        End If
        g = Nothing
    End Sub
    ''' <summary>
    ''' Only F1 is handled. After a login through cmdlogin_Click succeeds, it creates the default
    ''' SecurityMast rows for that user, applies the menus and then ends the application.
    ''' </summary>
    Private Sub cmdlogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdlogin.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        Call cmdlogin_Click(cmdlogin, e)
        ' A UserCode of 0 means ENT did not complete a login, so the security rows are not
        ' generated.
        If Val(UserCode) = 0 Then Exit Sub
        If e.KeyCode = Keys.F1 Then
            Call GenerateSecurity()
            MenuVisible(UserCode)
            End
        End If
    End Sub

    ''' <summary>
    ''' Creates missing SecurityMast rows for the current user inside one transaction. It covers
    ''' control codes SK1 to SK10, each visible top-level menu of MainForm.SKMainMenu, and every
    ''' visible item below them. New rows default to visible 'N', access 'N' and active 'Y', with a
    ''' date range from 01/Jan/1900 to 31/Dec/2078.
    ''' </summary>
    Private Sub GenerateSecurity()
sksun:
        Dim G As Integer
        G = 0
        ' Any runtime error in this routine jumps to skerr1. Errors inside the menu scans are
        ' handled there instead and come back through ErrDesc.
        On Error GoTo skerr1
        Dim Mainco As SqlConnection
        Mainco = New SqlConnection(MainStr)
        Dim Tranco As SqlConnection
        Tranco = New SqlConnection(TranStr)
        Mainco.Open()
        Tranco.Open()
        StrsqlN = New Data.SqlClient.SqlCommand("Select * from sysobjects", Mainco)
        Dim DR As SqlDataReader
        DR = StrsqlN.ExecuteReader
        If DR.IsClosed = False Then DR.Close()
        ' G becomes 1 once the transaction exists. The error paths use it to decide whether there
        ' is anything to roll back.
        TRANS = Mainco.BeginTransaction
        G = 1
        StrsqlN.Transaction = TRANS
        Dim RS As SqlDataReader
        Dim I As Integer
        For I = 1 To 10
            ' Existence checks go through SKDATA on MainCon, while the inserts go through StrsqlN
            ' on the transaction. Rows already present for a code are left untouched, so running
            ' this again only adds what is missing.
            RS = SKDATA("select * from SecurityMast with (nolock) where ControlCode='SK" & Val(I) & "' and Oper_Code=" & Val(UserCode), MainCon)
            If RS.Read = False Then
                StrColumn = "Oper_Code,"
                StrInsert = Val(UserCode) & ","
                StrColumn = StrColumn & "Frdate,"
                StrInsert = StrInsert & "'01/Jan/1900',"
                StrColumn = StrColumn & "Todate,"
                StrInsert = StrInsert & "'31/Dec/2078',"
                StrColumn = StrColumn & "ControlCode,"
                StrInsert = StrInsert & "'" & "SK" & Val(I) & "',"
                StrColumn = StrColumn & "visible,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Access,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "Active,"
                StrInsert = StrInsert & "'Y',"
                StrColumn = StrColumn & "upstaff,"
                StrInsert = StrInsert & Val(lblusercode.Text) & ","
                StrColumn = StrColumn & "updated,"
                StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                StrColumn = StrColumn & "uptime,"
                StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                StrColumn = StrColumn & "edi,"
                StrInsert = StrInsert & "'N',"
                StrColumn = StrColumn & "de"
                StrInsert = StrInsert & "'N'"
                StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                StrsqlN.ExecuteNonQuery()
            End If
            If RS.IsClosed = False Then RS.Close()
        Next
        Call company(compcode)
        Dim Mmmm As MenuItem
        ' Hidden top-level menus are skipped along with their whole subtree.
        For Each Mmmm In MainForm.SKMainMenu.MenuItems
            If Mmmm.Visible = True Then
                StrMnuName = Mmmm.Tag
                StrMnuText = Mmmm.Text
                RS = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & StrMnuName & "' and Oper_Code=" & Val(UserCode), MainCon)
                If RS.Read = False Then
                    StrColumn = "Oper_Code,"
                    StrInsert = Val(UserCode) & ","
                    StrColumn = StrColumn & "Frdate,"
                    StrInsert = StrInsert & "'01/Jan/1900',"
                    StrColumn = StrColumn & "Todate,"
                    StrInsert = StrInsert & "'31/Dec/2078',"
                    StrColumn = StrColumn & "ControlCode,"
                    StrInsert = StrInsert & "'" & StrMnuName & "',"
                    StrColumn = StrColumn & "MainMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrMnuText, "'", "''") & "',"
                    StrColumn = StrColumn & "visible,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Access,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Active,"
                    StrInsert = StrInsert & "'Y',"
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & Val(lblusercode.Text) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'N'"
                    StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                    StrsqlN.ExecuteNonQuery()

                End If
                If RS.IsClosed = False Then RS.Close()
                ' The scan state is reset before each top-level menu, so an error text from an
                ' earlier menu does not stop this one.
                StrSubMenuText = ""
                ScanMenu = False
                ErrDesc = ""
                ''''''''''''''''SCAN FUNCTION ALL LEVELS AND ALL ITEMS'''''''''''''''
                ScanSubItems(Mmmm)
                '''''''''''''''''''''''''END OF SCAN SUBMENUITEMS''''''''''''''''''
                If ScanMenu = False And Trim(ErrDesc) <> "" Then
                    Err.Description = ErrDesc
                    Exit For
                End If
            End If
        Next
        ' The transaction is committed only when no error text is present.
        If Trim(Err.Description) = "" Then
            TRANS.Commit()
        Else
            ' Answering Yes rolls back, closes both connections and starts the whole routine again
            ' from sksun. Answering No rolls back and finishes without retrying.
            If MsgBox(Err.Description & "Are You Continue", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If G = 1 Then
                    TRANS.Rollback()
                    If RS.IsClosed = False Then RS.Close()
                End If
                Err.Description = ""
                CloseSecurityConnections(Mainco, Tranco, False)
                GoTo sksun
            Else
                TRANS.Rollback()
                If RS.IsClosed = False Then RS.Close()
                Err.Description = ""
            End If
        End If
        If RS.IsClosed = False Then RS.Close()
        CloseSecurityConnections(Mainco, Tranco, False)
        Exit Sub
skerr1: MsgBox(Err.Description)
        ' On an unexpected error, the transaction is rolled back only if it was started (G = 1),
        ' and then both connections are closed.
        CloseSecurityConnections(Mainco, Tranco, G = 1)
    End Sub

    ''' <summary>
    ''' Closes both connections. It rolls back first only when asked to and when TRANS still has a
    ''' connection, because a SqlTransaction loses its Connection once it has been committed or
    ''' rolled back. Errors from the rollback are ignored so the connections still get closed.
    ''' </summary>
    Private Sub CloseSecurityConnections(ByVal Mainco As SqlConnection, ByVal Tranco As SqlConnection, ByVal RollBack As Boolean)
        Try
            If RollBack AndAlso TRANS IsNot Nothing AndAlso TRANS.Connection IsNot Nothing Then TRANS.Rollback()
        Catch ex As Exception
        End Try
        If Mainco IsNot Nothing Then Mainco.Close()
        If Tranco IsNot Nothing Then Tranco.Close()
    End Sub


    ''' <summary>
    ''' q and s are raised on entry to ScanSubItems and ScanSubMenuItems and lowered on normal exit.
    ''' They track how deep the scan is.
    ''' </summary>
    Dim q As Integer
    Dim s As Integer
    ''' <summary>
    ''' Walks the visible children of one top-level menu and inserts any missing SecurityMast row
    ''' for each one, keyed by its Tag. For a parent child it records that child's text as
    ''' SubMenuName and then descends through ScanSubMenuItems.
    ''' </summary>
    Private Sub ScanSubItems(ByVal menuItem As MenuItem)
        On Error GoTo ScanError
        q += 1
        Dim subMenuItem As MenuItem
        'For each sub menu in the menu item
        For Each subMenuItem In menuItem.MenuItems
            If subMenuItem.Visible = True Then
                Dim RS As SqlDataReader
                RS = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & subMenuItem.Tag & "' and Oper_Code=" & Val(UserCode), MainCon)
                If RS.Read = False Then
                    StrColumn = "Oper_Code,"
                    StrInsert = Val(UserCode) & ","
                    StrColumn = StrColumn & "Frdate,"
                    StrInsert = StrInsert & "'01/Jan/1900',"
                    StrColumn = StrColumn & "Todate,"
                    StrInsert = StrInsert & "'31/Dec/2078',"
                    StrColumn = StrColumn & "ControlCode,"
                    StrInsert = StrInsert & "'" & subMenuItem.Tag & "',"
                    StrColumn = StrColumn & "MainMenuName,"
                    ' Naming example for File > Reports > Sales: the Reports row gets MainMenuName
                    ' File, an empty SubMenuName and MenuName Reports. The Sales row gets File,
                    ' Reports and Sales.
                    StrInsert = StrInsert & "'" & Replace(StrMnuText, "'", "''") & "',"
                    StrColumn = StrColumn & "SubMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrSubMenuText, "'", "''") & "',"
                    StrColumn = StrColumn & "MenuName,"
                    StrInsert = StrInsert & "'" & Replace(subMenuItem.Text, "'", "''") & "',"
                    StrColumn = StrColumn & "visible,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Access,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Active,"
                    StrInsert = StrInsert & "'Y',"
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & Val(lblusercode.Text) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'N'"
                    StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                    StrsqlN.ExecuteNonQuery()
                End If
                If RS.IsClosed = False Then RS.Close()

                'Check if this sub menu item is a parent
                If subMenuItem.IsParent Then
                    ' StrSubMenuText is set only after the parent's own row is written. The parent
                    ' therefore keeps an empty SubMenuName, while its descendants get its text.
                    StrSubMenuText = subMenuItem.Text
                    ScanMenu = False
                    'Recursively call the current method to scan
                    'for child nodes of the current item
                    ScanSubMenuItems(subMenuItem)
                    ' If the deeper scan failed, this level returns straight away and leaves
                    ' ScanMenu False so GenerateSecurity can see the failure.
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then
                        Exit Sub
                    Else
                        ScanMenu = False
                    End If
                End If
                ' Cleared after each child so the next sibling at this level starts with an empty
                ' SubMenuName.
                StrSubMenuText = ""
            End If
        Next
        q -= 1
        ScanMenu = True
        Exit Sub
' The error text is kept and ScanMenu is set False. The routine then returns to its caller without
' going on to the remaining items.
ScanError:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Handles every level below the second. It inserts rows exactly as ScanSubItems does and
    ''' recurses into each visible parent. SubMenuName stays the second-level ancestor's text at
    ''' every depth.
    ''' </summary>
    Private Sub ScanSubMenuItems(ByVal menuItem As MenuItem)
        On Error GoTo ScanError
        s += 1
        Dim subMenuItem As MenuItem
        ' For each sub menu in the menu item
        For Each subMenuItem In menuItem.MenuItems
            If subMenuItem.Visible = True Then
                Dim RS As SqlDataReader
                RS = SKDATA("select * from SecurityMast with (nolock) where ControlCode='" & subMenuItem.Tag & "' and Oper_Code=" & Val(UserCode), MainCon)
                If RS.Read = False Then
                    StrColumn = "Oper_Code,"
                    StrInsert = Val(UserCode) & ","
                    StrColumn = StrColumn & "Frdate,"
                    StrInsert = StrInsert & "'01/Jan/1900',"
                    StrColumn = StrColumn & "Todate,"
                    StrInsert = StrInsert & "'31/Dec/2078',"
                    StrColumn = StrColumn & "ControlCode,"
                    StrInsert = StrInsert & "'" & subMenuItem.Tag & "',"
                    StrColumn = StrColumn & "MainMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrMnuText, "'", "''") & "',"
                    StrColumn = StrColumn & "SubMenuName,"
                    StrInsert = StrInsert & "'" & Replace(StrSubMenuText, "'", "''") & "',"
                    StrColumn = StrColumn & "MenuName,"
                    StrInsert = StrInsert & "'" & Replace(subMenuItem.Text, "'", "''") & "',"
                    StrColumn = StrColumn & "visible,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Access,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "Active,"
                    StrInsert = StrInsert & "'Y',"
                    StrColumn = StrColumn & "upstaff,"
                    StrInsert = StrInsert & Val(lblusercode.Text) & ","
                    StrColumn = StrColumn & "updated,"
                    StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
                    StrColumn = StrColumn & "uptime,"
                    StrInsert = StrInsert & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
                    StrColumn = StrColumn & "edi,"
                    StrInsert = StrInsert & "'N',"
                    StrColumn = StrColumn & "de"
                    StrInsert = StrInsert & "'N'"
                    StrsqlN.CommandText = "insert into SecurityMast(" & StrColumn & ") values (" & StrInsert & ")"
                    StrsqlN.ExecuteNonQuery()
                End If
                If RS.IsClosed = False Then RS.Close()
                'Check if this sub menu item is a parent


                If subMenuItem.IsParent Then
                    'Recursively call the current method to scan
                    'for child nodes of the current item
                    ScanSubMenuItems(subMenuItem)
                End If
            End If
        Next
        s -= 1
        ScanMenu = True
        Exit Sub
ScanError:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Focusing the new-password box moves the captured old password into txtpasswordset and clears
    ''' b. Keystrokes typed next then collect only the new password.
    ''' </summary>
    Private Sub txtpassword1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpassword1.Enter
        txtpasswordset.Text = b
        b = Nothing
        txtpassword1.BackColor = System.Drawing.Color.Aqua
    End Sub

    ''' <summary>
    ''' Uses the same key encoding as txtpassword_KeyDown. Enter stores the captured new password in
    ''' TxtPasswordSet1 and runs ENT1, and Escape abandons the change and moves focus to the login
    ''' button.
    ''' </summary>
    Private Sub txtpassword1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword1.KeyDown
        On Error GoTo ERR1
        Dim kk As String
        If e.KeyCode = Keys.Enter Then
            E1 = e
            SKClick = e
            TxtPasswordSet1.Text = b
            Call ENT1()
            b = Nothing
        ElseIf e.KeyCode = Keys.Escape Then
            txtpassword1.Text = ""
            cmdlogin.Focus()
            Exit Sub
        Else
            If e.KeyCode = Keys.Back Then
                If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
                Exit Sub
            End If
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                kk = e.KeyCode + 138 + 48
            Else
                kk = e.KeyCode + 138
            End If
            b = b & If(kk > 255, ChrW(kk), Chr(kk))
        End If
        Exit Sub
ERR1:
        MsgBox(Err.Description)
    End Sub

    Private Sub txtpassword1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpassword1.Leave
        txtpassword1.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Creating this form makes it an MDI child of MainForm and shows MainForm. MainForm must
    ''' therefore be usable before this constructor runs.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Me.MdiParent = MainForm
        MainForm.Show()
    End Sub

    Private Sub SetUp()

        ' An open instance of the utilities form is closed before the form is shown again. The
        ' flag records that the form has been opened.
        If VFrmDataBaseUtilities Then
            FrmDataBaseUtilities.Close()
        End If
        VFrmDataBaseUtilities = True
        FrmDataBaseUtilities.Show()

    End Sub
End Class
