Imports System.Data.SqlClient
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sizes the form and pins it to the screen origin. Shows the attendance and time-software
    ''' frames only for the listed company codes. When HoCon is True after HoConChk, it fills the
    ''' combos and the picture folder and then starts Timer1.
    ''' </summary>
    Private Sub frmOperator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 1024
        Me.Height = 768
        ' compcode is trimmed and upper-cased before each comparison, so " giris " still matches
        ' GIRIS. FrameAttnd is shown for a code in this list or in the nested list below, and is
        ' hidden for any other code.
        If (UCase(Trim(compcode)) = "GIRIS" Or UCase(Trim(compcode)) = "HEADS" Or UCase(Trim(compcode)) = "YERCD" Or UCase(Trim(compcode)) = "SRR50" Or UCase(Trim(compcode)) = "SRR49" Or UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Or UCase(Trim(compcode)) = "SRR20") Then
            FrameAttnd.Visible = True
        Else
            If (UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "CPRPP" Or UCase(Trim(compcode)) = "CPRVK" Or UCase(Trim(compcode)) = "CPRPK") Then
                FrameAttnd.Visible = True
            Else
                FrameAttnd.Visible = False
            End If
        End If
        ' FrameTimeSoftware uses only the second list. For those six codes both frames are
        ' visible, while the codes in the first list show the attendance frame alone.
        If (UCase(Trim(compcode)) = "ANNAI" Or UCase(Trim(compcode)) = "HOANN" Or UCase(Trim(compcode)) = "KOVIL" Or UCase(Trim(compcode)) = "CPRPP" Or UCase(Trim(compcode)) = "CPRVK" Or UCase(Trim(compcode)) = "CPRPK") Then
            FrameTimeSoftware.Visible = True
        Else
            FrameTimeSoftware.Visible = False
        End If
        Me.Left = 0
        Me.Top = 0
        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True
        HoConChk()

        ' When HoCon is False the form still opens, but none of the setup below runs: the combos
        ' stay empty, the picture folder stays blank and Timer1 is never enabled.
        If HoCon = False Then
            MsgBox("Head Office Not Set")
        Else
            ' Reparenting each label onto its image makes it draw on top of that picture. The Left
            ' values that follow are then measured from the image's left edge, not the form's.
            lblnew.Parent = imgadd
            lblSave.Parent = imgsave
            lblView.Parent = imgview
            lblExit.Parent = imgexit
            lblnew.Left = 16       'label add
            lblSave.Left = 14      'label save
            lblView.Left = 15      'label view
            lblExit.Left = 18      'label exit
            ' SAVE keeps only the first character of these YES/NO texts, so YES is stored as 'Y'
            ' and NO as 'N'. The same holds for CboSuperUser and CboRetd below.
            With (CboActive)
                .Items.Clear()
                .Items.Add("YES")
                .Items.Add("NO")

            End With
            With cboGender
                .Items.Clear()
                'Add items using Add method
                .Items.Add("MALE")
                .Items.Add("FEMALE")
                ' The empty third entry lets a blank gender be saved. The text starts on the first
                ' item, MALE.
                .Items.Add("")
                .Text = .Items.Item(0)
            End With


            With (CboSuperUser)
                .Items.Clear()
                .Items.Add("YES")
                .Items.Add("NO")

            End With
            With (CboRetd)
                .Items.Clear()
                .Items.Add("YES")
                .Items.Add("NO")

            End With
            ' SAVE copies the operator photo into this folder. A blank value makes SAVE reload the
            ' default picture instead of copying anything.
            TxtPictPath.Text = SKPARAMCONTROL("OPERPICTPATH", "PARAMTEXT")

            Timer1.Enabled = True
        End If
    End Sub

    Private Sub TxtOper_Pass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Enter
        ' Pattern 1 turns the box aqua while it has focus; the Leave handler restores white.
        BackColorSk(sender, 1)
    End Sub


    Private Sub TxtOper_Pass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.GotFocus
        ' Emptying b on focus starts a fresh keystroke buffer, so characters from an earlier visit
        ' do not carry over.
        b = ""
    End Sub

    ''' <summary>
    ''' Keystrokes are collected in b rather than read from the box. On Enter the box text is
    ''' replaced by b, and the password is rejected if any operator row already has exactly that
    ''' trimmed password; otherwise focus moves on to the birth date.
    ''' </summary>
    Private Sub TxtOper_Pass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOper_Pass.KeyDown
        Dim p As String
        If e.KeyCode = Keys.Enter Then
            TxtOper_Pass.Text = b
            b = Nothing
            MainForm.StrSql = New SqlCommand("SELECT * FROM operator WHERE operpass=@operpass", HeadMainCon)
            MainForm.StrSql.Parameters.AddWithValue("@operpass", Trim(TxtOper_Pass.Text))
            ' State 0 is ConnectionState.Closed. Closing and reopening HeadMainCon hands the
            ' reader a freshly opened shared connection, whatever state earlier code left it in.
            If MainForm.StrSql.Connection.State <> 0 Then
                MainForm.StrSql.Connection.Close()
            End If
            MainForm.StrSql.Connection.Open()
            MainForm.RSS = MainForm.StrSql.ExecuteReader
            ' A match on any operator, whoever owns it, rejects the password. The box is cleared
            ' and refocused so a different one must be typed.
            If MainForm.RSS.Read Then
                MainForm.RSS.Close()
                MsgBox("Password is Too Weak")
                TxtOper_Pass.Text = ""
                TxtOper_Pass.Focus()
            Else
                MainForm.RSS.Close()
                DtpBirthDate.Focus()
            End If

        Else

            If e.KeyCode = Keys.Back Then
                ' Backspace drops the last character of b and exits, so the Back key itself is not
                ' encoded. It does nothing when b is already empty.
                If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
                Exit Sub
            End If
            ' Codes 48 to 57 are the top-row digit keys and get an extra 48. For example, A (65)
            ' gives 65+138 = 203 and Chr(203), and 1 (49) gives 49+138+48 = 235. A result above
            ' 255 goes through ChrW instead of Chr.
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                p = e.KeyCode + 138 + 48
            Else
                p = e.KeyCode + 138
            End If
            b = b + If(p > 255, ChrW(p), Chr(p))

        End If
    End Sub

    ''' <summary>
    ''' Str is late-bound, so it must expose a BackColor property or this fails at run time. Pattern
    ''' 1 gives aqua and any other value gives white; the Enter handlers pass 1 and the Leave
    ''' handler passes 0.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    Private Sub TxtOper_Pass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOper_Pass.Leave
        BackColorSk(sender, 0)

    End Sub

    ''' <summary>
    ''' On Enter, empties the authorizing password box and moves focus to it, so the next step
    ''' starts from a blank entry.
    ''' </summary>
    Private Sub CmbOper_Level_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            TxtUser_Pass.Text = ""
            TxtUser_Pass.Focus()
        End If
    End Sub

    Private Sub TxtUser_Pass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUser_Pass.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Uses the same keystroke encoding as TxtOper_Pass. On Enter the box text is set from b, and
    ''' ENT runs before b is cleared, so ENT sees the encoded text.
    ''' </summary>
    Private Sub TxtUser_Pass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUser_Pass.KeyDown
        Dim p As String
        If e.KeyCode = Keys.Enter Then
            TxtUser_Pass.Text = b
            ENT()
            b = Nothing
        Else

            If e.KeyCode = Keys.Back Then
                If Len(b) > 0 Then b = Mid(b, 1, Len(b) - 1)
                Exit Sub
            End If
            If e.KeyCode > 47 And e.KeyCode < 58 Then
                p = e.KeyCode + 138 + 48
            Else
                p = e.KeyCode + 138
            End If
            b = b + If(p > 255, ChrW(p), Chr(p))

        End If
    End Sub
''' <summary>
''' Checks the password typed into TxtUser_Pass against operators allowed to authorize, records the
''' matching operator's code in upstaff, optionally blocks a rejoin of someone still live, and then
''' runs SAVE.
''' </summary>
Private Sub ENT()
    Dim UserDs As SqlDataReader
    ' upstaff is emptied first, so a failed check never leaves the previous authorizer's code
    ' behind.
    upstaff = ""
    If Trim(TxtUser_Pass.Text) = "" Then
    Else
        ' Only rows flagged 'Y' in AUser or OperLevel qualify. isnull treats a NULL flag as '' so
        ' such rows never match.
        MainForm.StrSql = New SqlCommand("SELECT * FROM operator WHERE operpass=@operpass and (isnull(AUser,'')='Y' or isnull(OperLevel,'')='Y') ", HeadMainCon)
        MainForm.StrSql.Parameters.AddWithValue("@operpass", Trim(TxtUser_Pass.Text))
        If MainForm.StrSql.Connection.State <> 0 Then
            MainForm.StrSql.Connection.Close()
        End If
        MainForm.StrSql.Connection.Open()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        If MainForm.RSS.Read Then
            ' A NULL Oper_code becomes "", which SAVE turns into 0 through Val(upstaff).
            upstaff = IIf(MainForm.RSS("Oper_code") & "" = "", "", MainForm.RSS("Oper_code"))
            MainForm.RSS.Close()
            If ChkRejoin.Checked Then
                ' The rejoin is refused while the operator with code Val(Ecuscode) is neither
                ' deleted (de) nor retired (Retd). Such a person is still active and cannot start
                ' a new period.
                UserDs = SKDATA("Select * from operator where isnull(de,'')<>'Y' and isnull(Retd,'')<>'Y' and Oper_Code=" & Val(Ecuscode), HeadMainCon)
                If UserDs.Read Then
                    UserDs.Close()
                    MsgBox("This Staff Already Live Kindly Un_Select Re_Join")
                    Exit Sub
                End If
                UserDs.Close()
            End If
            ' Exit Sub skips the failure message below. That message is reached only when the
            ' password is blank or matches no qualifying operator.
            Call SAVE()
            Exit Sub
        End If
        MainForm.RSS.Close()
    End If

    MsgBox("Sorry Invalid Password/User ", vbInformation + vbMsgBoxSetForeground, "T.Anderson")
    TxtUser_Pass.Text = Nothing
    TxtUser_Pass.Focus()

End Sub

End Class
