' Handles operator entry on this form: starting a new record, clearing the inputs, checking for a
' duplicate name when Enter is pressed, and handing control back to MainForm on exit or close.
' CmdAdd_Click sets EntMode to 1, clears the fields through empt, loads a default photo, reads the
' next operator code from the Code table and fills the lookup combos. Each query reuses the
' MainForm.StrSql command and MainForm.RSS reader on HeadMainCon, so the connection is closed if
' needed and reopened before each read. Both exit paths show MainForm.Picture1 and call
' MainForm.ViewSet.
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    Public WithEvents TxtIFSCCode As System.Windows.Forms.TextBox
    Public WithEvents TxtBankAcNo As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents CboBank As System.Windows.Forms.ComboBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label

    ''' <summary>
    ''' Exit only minimizes the form after clearing the password, so VfrmOperator keeps its value
    ''' here, unlike in frmOperator_FormClosed.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        TxtUser_Pass.Text = ""
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
    ''' <summary>
    ''' Resets the text fields and unchecks the four time pickers; combos, the operator code, the
    ''' password and the photo are left for CmdAdd_Click to handle.
    ''' </summary>
    Private Sub empt()
        TxtOper_Name.Text = vbNullString
        TxtSo.Text = vbNullString
        TxtShName.Text = ""
        TxtAttnCode.Text = ""
        TxtLunchHrs.Text = ""

        DtpFInTime.Checked = False
        DtpFOutTime.Checked = False
        DtpSInTime.Checked = False
        DtpSOutTime.Checked = False
        TxtCo.Text = vbNullString
        TxtDoorNo.Text = vbNullString
        TxtAddress1.Text = vbNullString
        TxtAddress2.Text = vbNullString
        TxtAddress3.Text = vbNullString
        TxtPincode.Text = vbNullString
        TxtCommPer.Text = ""

        TxtPhone.Text = vbNullString
        TxtCellNo.Text = vbNullString
        TxtEmail.Text = vbNullString
        TxtBankAcNo.Text = ""
        TxtIFSCCode.Text = ""
        TxtIntroducer.Text = ""
        TxtQualify.Text = ""
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        ' EntMode 1 marks add mode, which TxtOper_Name_KeyDown checks before it clears
        ' TxtOper_Pass.
        EntMode = 1
        ChkRejoin.Checked = False
        Call empt()
        ' Without a picture path the add stops before any query: the form closes and VfrmOperator
        ' is set to False.
        If Trim(TxtPictPath.Text) = "" Then
            MsgBox("Operator Picture Path Set in Controls")
            VfrmOperator = False
            Me.Close()
            Exit Sub
        End If
        PhotoPicture.Load(SKCurDir & "/sksun.jpg")
        JDate = ""
        EndDate = ""
        CusCode = 0
        ' Besides repeating fields already cleared by empt, this block clears TxtUser_Pass, which
        ' empt leaves alone.
        TxtShName.Text = ""
        TxtAttnCode.Text = ""
        TxtUser_Pass.Text = ""
        TxtLunchHrs.Text = ""
        DtpFInTime.Checked = False
        DtpFOutTime.Checked = False
        DtpSInTime.Checked = False
        DtpSOutTime.Checked = False
        MainForm.StrSql = New SqlClient.SqlCommand("select Operator from Code", HeadMainCon)
        ' State is tested as a number, so any state other than Closed (0) closes the connection
        ' first and Open does not meet an already open connection.
        If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        If MainForm.RSS.Read Then
            ' The next code is the stored value plus one; an empty or null value gives 1, and a
            ' stored 41 gives 42. If no row is read, TxtOper_Code keeps its old text.
            TxtOper_Code.Text = If((MainForm.RSS!Operator & "") = "", 1, MainForm.RSS!Operator + 1)
        End If
        With CboActive
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
        End With
        With CboSuperUser
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
        End With
        ' For the listed company codes, branches are limited to the MULTYBRANCHCODE list read
        ' through MainCon, with DefaultBranch used when that parameter is blank.
        If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR20" Or UCase(Trim(compcode)) = "SRR18" Or UCase(Trim(compcode)) = "SRR19" Then
            CboBranch = FillComboBox1(CboBranch, "Select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' and BranchCode in(" & IIf(Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText")) = "", Val(DefaultBranch), Trim(SKPARAMCONTROL("MULTYBRANCHCODE", "ParamText"))) & ") ", MainCon, "", 1)
        Else
            ' A nonzero DEFAULTBRANCHCODE tags that branch with Rno 1 and every other active
            ' branch with 2, so ordering by rno lists it first; with code 3, branch 3 comes before
            ' the rest. A zero code lists all active branches by name.
            CboBranch = FillComboBox(CboBranch, IIf(Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) = 0, "select Branch Name,BranchCode Code from Branch where isnull(active,'')<>'N' order by Branch", "select Branch Name,BranchCode Code,1 Rno from Branch where isnull(active,'')<>'N' and branchcode in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") union select Branch Name,BranchCode Code,2 Rno from Branch where isnull(active,'')<>'N' and branchcode not in(" & Val(Trim(SKPARAMCONTROL("DEFAULTBRANCHCODE", "PARAMLONG"))) & ") order by rno"), HeadMainCon, "")
        End If
        CboDepartment = FillComboBox(CboDepartment, "select Department Name,DepartmentCode Code from Department where isnull(active,'')<>'N' order by Department", HeadMainCon, "")
        CboDesignation = FillComboBox(CboDesignation, "select Designation Name,DesignationCode Code from Designation where isnull(active,'')<>'N' order by Designation", HeadMainCon, "")
        With CboRetd
            .Items.Clear()
            .Items.Add("YES")
            .Items.Add("NO")
        End With
        TxtOper_Name.Focus()
    End Sub
    Private Sub TxtOper_Name_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOper_Name.KeyDown
        ' Enter checks the name and moves on; Down moves focus into the cusflx list.
        If e.KeyCode = Keys.Enter Then
            If EntMode = 1 Then
                TxtOper_Pass.Text = ""
            End If
            ' A blank name leaves focus where it is.
            If Trim(TxtOper_Name.Text) <> "" Then
                MainForm.rs = New DataTable
                MainForm.StrSql = New SqlClient.SqlCommand("select distinct rno,OperName cusname,doorno,add1,area,city,Oper_Code cuscode from Operator where de='N' and opername =@OperName order by opername", HeadMainCon)
                MainForm.StrSql.Parameters.AddWithValue("@OperName", Trim(TxtOper_Name.Text))
                If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader
                If MainForm.RSS.Read Then
                    ' When the name already exists, the default button is No, and only a Yes
                    ' answer hides cusflx and moves focus to TxtSo.
                    If MsgBox("Customer Name Already Exists Do You Accept", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "J.Smith") = MsgBoxResult.Yes Then
                        cusflx.Visible = False
                        TxtSo.Focus()
                    End If
                Else
                    cusflx.Visible = False
                    TxtSo.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.Down Then
            cusflx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This runs on every activation, so the form is reset to 1024 by 768 at the screen origin each
    ''' time. KeyPreview lets the form see key presses before its controls do.
    ''' </summary>
    Private Sub frmOperator_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1024
        Me.Height = 768
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Closing clears VfrmOperator, which CmdExit_Click does not.
    ''' </summary>
    Private Sub frmOperator_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VfrmOperator = False
        MainForm.ViewSet()
    End Sub
End Class
