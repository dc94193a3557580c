Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click

    End Sub

    ''' <summary>
    ''' Starts a fresh search. Clearing cusflx removes its rows and columns. Setting ad to 4
    ''' (anything but 7) lets typing in TxtOper_Name rebuild the list, because
    ''' TxtOper_Name_TextChanged skips its work only while ad is 7.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        cusflx.Clear()
        ad = 4 : g = 1
        allp()

    End Sub

    ''' <summary>
    ''' empt runs before the three areacitycate calls, and each of those calls gets g. Focus ends in
    ''' TxtOper_Name, so the next keystroke there starts the name search.
    ''' </summary>
    Private Sub allp()
        empt()
        areacitycate.area1(g)
        areacitycate.city1(g)
        areacitycate.cate(g)
        TxtOper_Name.Focus()

    End Sub

    ''' <summary>
    ''' The resource name is the executing assembly's name, a dot, then strName: for an assembly
    ''' named App and strName logo.jpg, it asks for App.logo.jpg. A missing resource or unreadable
    ''' image ends in an exception that is passed on to the caller.
    ''' </summary>
    Public Function GetEmbeddedImage(ByVal strName As String) As Drawing.Image
        Try
            Dim objAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim strm As System.IO.Stream = objAssembly.GetManifestResourceStream(objAssembly.GetName().Name + "." + strName)
            Return Drawing.Image.FromStream(strm)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Enter on the result list loads the selected operator into the form and hides the list;
    ''' Escape only hides it. SubItems(5) of the selected row carries Oper_code, as filled by
    ''' TxtOper_Name_TextChanged.
    ''' </summary>
    Private Sub cusflx_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cusflx.KeyDown
        Dim Dcode, DesigCode As Double
        Dim Branch As Double
        If e.KeyCode = Keys.Enter Then
            If cusflx.SelectedItems.Count = 0 Then Exit Sub
            ' The default picture is loaded first, so the photo box does not keep the previous
            ' operator's photo, even when no row is found below.
            PhotoPicture.Load(SKCurDir & "/sksun.jpg")
            ' With no picture folder set, VfrmOperator is cleared and the form closes before
            ' anything is loaded.
            If Trim(TxtPictPath.Text) = "" Then
                MsgBox("Operator Picture Path Set in Controls")
                VfrmOperator = False
                Me.Close() : Return
            End If
            ' AD becomes 7 before any text box is filled, so setting TxtOper_Name.Text below does
            ' not make TxtOper_Name_TextChanged rebuild and show the list. JDate is emptied so
            ' that it holds a date only when this record has one.
            AD = 7
            EntMode = 2
            TxtUser_Pass.Text = ""
            JDate = ""
            With cusflx
                ' A row is loaded only when its name column is not blank and its code is above 0;
                ' otherwise nothing changes and the list stays on screen.
                If Trim(.SelectedItems.Item(0).SubItems(1).Text) <> "" And Val(.SelectedItems.Item(0).SubItems(5).Text) > 0 Then
                    ' Reads the operator by code, adding BankName, BankAcNo and IFSCCode from the
                    ' first Customer row with the same CusCode.
                    MainForm.RSS = SKDATA("select (select top 1 BankName from Customer where CusCode=D.CusCode) BankName,(select top 1 BankAcNo from Customer where CusCode=D.CusCode) BankAcNo,(select top 1 IFSCCode from Customer where CusCode=D.CusCode) IFSCCode,* from Operator D where Oper_code=" & Val(.SelectedItems.Item(0).SubItems(5).Text), HeadMainCon)
                    If MainForm.RSS.Read Then
                        CusCode = Val(MainForm.RSS("Cuscode") & "")
                        TxtOper_Name.Text = MainForm.RSS("Opername") & ""
                        TxtShName.Text = MainForm.RSS("Oper_ShName") & ""
                        TxtAttnCode.Text = MainForm.RSS("AttnCode") & ""
                        TxtLunchHrs.Text = Trim(MainForm.RSS("LunchHrs") & "") & ""
                        ' The four shift times all work alike. A null field becomes an empty
                        ' string, which unchecks the picker. Otherwise the value is formatted as
                        ' text and turned back into a Date when assigned to Value.
                        If MainForm.RSS("FInTime") & "" <> "" Then
                            DtpFInTime.Value = Format(MainForm.RSS("FInTime"), "dd/MMM/yyyy hh:mm tt")
                        Else
                            DtpFInTime.Checked = False
                        End If
                        If MainForm.RSS("FOutTime") & "" <> "" Then
                            DtpFOutTime.Value = Format(MainForm.RSS("FOutTime"), "dd/MMM/yyyy hh:mm tt")
                        Else
                            DtpFOutTime.Checked = False
                        End If
                        If MainForm.RSS("SInTime") & "" <> "" Then
                            DtpSInTime.Value = Format(MainForm.RSS("SInTime"), "dd/MMM/yyyy hh:mm tt")
                        Else
                            DtpSInTime.Checked = False
                        End If
                        If MainForm.RSS("SOutTime") & "" <> "" Then
                            DtpSOutTime.Value = Format(MainForm.RSS("SOutTime"), "dd/MMM/yyyy hh:mm tt")
                        Else
                            DtpSOutTime.Checked = False
                        End If

                        CboGender.Text = MainForm.RSS("Gender") & ""
                        TxtSo.Text = MainForm.RSS("sof") & ""
                        TxtCo.Text = MainForm.RSS("cof") & ""
                        TxtDoorNo.Text = MainForm.RSS("doorno") & ""
                        TxtAddress1.Text = MainForm.RSS("add1") & ""
                        TxtAddress2.Text = MainForm.RSS("add2") & ""
                        TxtAddress3.Text = MainForm.RSS("add3") & ""
                        CboArea.Text = MainForm.RSS("area") & ""
                        CboCity.Text = MainForm.RSS("city") & ""
                        TxtPincode.Text = MainForm.RSS("pincode") & ""
                        TxtCommPer.Text = MainForm.RSS("CommPer") & ""
                        TxtPhone.Text = MainForm.RSS("phone") & ""
                        TxtCellNo.Text = MainForm.RSS("cell") & ""
                        TxtEmail.Text = MainForm.RSS("email") & ""
                        TxtOper_Code.Text = MainForm.RSS("Oper_code")
                        TxtBankAcNo.Text = MainForm.RSS("BankAcNo") & ""
                        CboBank.Text = MainForm.RSS("BankName") & ""
                        TxtIFSCCode.Text = MainForm.RSS("IFSCCode") & ""
                        ' With folder P and stored name N, Dir checks P\N and returns an empty
                        ' string when nothing matches. P/N is loaded only when the file is found;
                        ' a null pictpath or a missing file keeps the default picture.
                        PhotoPicture.Load(SKCurDir & "/sksun.jpg")
                        If MainForm.RSS("pictpath") IsNot DBNull.Value Then
                            PictSavname = MainForm.RSS("pictpath")
                            If Dir(Trim(TxtPictPath.Text) & "\" & PictSavname) <> "" Then
                                PhotoPicture.Load(Trim(TxtPictPath.Text) & "/" & PictSavname)
                            Else
                                PhotoPicture.Load(SKCurDir & "/sksun.jpg")
                            End If
                        Else
                            PhotoPicture.Load(SKCurDir & "/sksun.jpg")
                        End If

                        If MainForm.RSS("qualy") IsNot DBNull.Value Then TxtQualify.Text = MainForm.RSS("Qualy")
                        TxtOper_Pass.Text = MainForm.RSS("OperPass")
                        If MainForm.RSS("introducer") IsNot DBNull.Value Then TxtIntroducer.Text = MainForm.RSS("Introducer")
                        ' Both combos start on item 0. Each moves to item 1 only when its stored
                        ' flag, trimmed and upper-cased, is N, so a null or other flag keeps item
                        ' 0.
                        CboActive.Text = CboActive.Items(0)
                        CboSuperUser.Text = CboSuperUser.Items(0)
                        If UCase(Trim(MainForm.RSS("OperLevel") & "")) = "N" Then
                            CboSuperUser.Text = CboSuperUser.Items(1)
                        End If

                        If UCase(Trim(MainForm.RSS("Active") & "")) = "N" Then
                            CboActive.Text = CboActive.Items(1)
                        End If
                        ' When Jdate is null or blank, neither the picker nor JDate is set, so the
                        ' picker keeps whatever date it last showed.
                        If MainForm.RSS("Jdate") IsNot DBNull.Value Then
                            If Trim(MainForm.RSS("Jdate") & "") <> "" Then
                                DtpJoinDate.Value = Format(MainForm.RSS("Jdate"), "dd/MMM/yyyy")
                                JDate = Format(MainForm.RSS("Jdate"), "dd/MMM/yyyy")
                            End If
                        End If
                        If MainForm.RSS("Bdate") IsNot DBNull.Value Then
                            If Trim(MainForm.RSS("Bdate") & "") <> "" Then
                                DtpBirthDate.Value = Format(MainForm.RSS("Bdate"), "dd/MMM/yyyy")
                            End If
                        End If
                        ' Retirement defaults to item 1. Item 0 and the retirement date are set
                        ' only for a Retd flag of Y, in any case.
                        CboRetd.Text = CboRetd.Items(1)
                        If UCase(Trim(MainForm.RSS("Retd") & "")) = "Y" Then
                            CboRetd.Text = CboRetd.Items(0)
                            If MainForm.RSS("Rdate") IsNot DBNull.Value Then
                                If Trim(MainForm.RSS("Rdate") & "") <> "" Then
                                    DtpRetdDate.Value = Format(MainForm.RSS("Rdate"), "dd/MMM/yyyy")
                                End If
                            End If
                        End If

                        Ecuscode = MainForm.RSS("Oper_code")
                        ' Val of a null code joined to an empty string gives 0. Each combo is
                        ' refilled with only the row whose code matches, and the Count checks
                        ' leave its text alone when no row matched.
                        Dcode = Val(MainForm.RSS("DepartMentCode") & "") : DesigCode = Val(MainForm.RSS("DesignationCode") & "")
                        Branch = Val(MainForm.RSS("Branch") & "")
                        CboDepartment = FillComboBox(CboDepartment, "select Department Name,DepartmentCode Code from Department where departmentcode=" & Dcode & " order by Department", HeadMainCon, "")
                        CboDesignation = FillComboBox(CboDesignation, "select Designation Name,DesignationCode Code from Designation where designationcode=" & DesigCode & " order by Designation", HeadMainCon, "")
                        CboBranch = FillComboBox(CboBranch, "select Branch Name,branchCode Code from Branch where Branchcode=" & Branch & " order by Branch", HeadMainCon, "")
                        If CboBranch.Items.Count > 0 Then CboBranch.Text = CboBranch.Items(0)
                        If CboDepartment.Items.Count > 0 Then CboDepartment.Text = CboDepartment.Items(0)
                        If CboDesignation.Items.Count > 0 Then CboDesignation.Text = CboDesignation.Items(0)

                        ' The agent is found through the AgentCode of the first Customer row with
                        ' the operator's CusCode.
                        CboAgent = FillComboBox(CboAgent, "select AgentName Name,AgentCode Code from AgentMaster where Agentcode=(select top 1 AgentCode from customer where cuscode=" & Val(CusCode) & ") order by Name", HeadMainCon, "")
                        If CboAgent.Items.Count > 0 Then CboAgent.Text = CboAgent.Items(0)
                        ' Hiding the list ends the search once the form holds the record.
                        .Visible = False
                    End If
                End If
            End With
        ElseIf e.KeyCode = Keys.Escape Then
            cusflx.Visible = False
            TxtOper_Name.Focus()
        End If
    End Sub

    ''' <summary>
    ''' lblnew, like lblView and lblExit below, forwards to the matching command handler with that
    ''' button as sender, so clicking the label acts like clicking the button.
    ''' </summary>
    Private Sub lblnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnew.Click
        CmdAdd_Click(CmdAdd, e)
    End Sub

    Private Sub lblSave_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSave.Click

    End Sub

    Private Sub lblview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblView.Click
        CmdView_Click(CmdView, e)
    End Sub

    Private Sub lblexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExit.Click
        CmdExit_Click(CmdExit, e)
    End Sub

    ''' <summary>
    ''' Rebuilds the result list on every change of the name text, unless AD is 7. The list is
    ''' placed over the form and its rows and columns are cleared. Six columns are then added; the
    ''' first holds rno and is 1 pixel wide, so it is in effect hidden.
    ''' </summary>
    Private Sub TxtOper_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOper_Name.TextChanged
        If Not AD = 7 Then
            With cusflx
                .Visible = True
                .Left = 3
                .Top = 50
                .Width = 600
                .Height = 460
                .Clear()
                .Columns.Add("CusNo", 1, HorizontalAlignment.Center)
                .Columns.Add("     Operator Name", 150, HorizontalAlignment.Left)
                .Columns.Add("     Address", 145, HorizontalAlignment.Left)
                .Columns.Add("  Area", 145, HorizontalAlignment.Left)
                .Columns.Add("     City", 100, HorizontalAlignment.Left)
                .Columns.Add("Code", 50, HorizontalAlignment.Left)
                ' Prefix match on the name: typing Ra lists operators whose names start with Ra.
                ' Rows with de = Y and rows whose OperType is DRIVER are left out. The typed text
                ' is passed as a parameter.
                MainForm.StrSql = New SqlCommand("select distinct rno,OperName cusname,doorno,add1,area,city,Oper_Code cuscode from Operator where isnull(de,'')<>'Y' and Opername like @OperName + '%' and isnull(OperType,'')<>'DRIVER'  order by Opername", HeadMainCon)
                MainForm.StrSql.Parameters.AddWithValue("@OperName", Trim(TxtOper_Name.Text))
                ' State 0 is ConnectionState.Closed, so an open connection is closed and reopened
                ' before the reader runs.
                If MainForm.StrSql.Connection.State <> 0 Then MainForm.StrSql.Connection.Close()
                MainForm.StrSql.Connection.Open()
                MainForm.RSS = MainForm.StrSql.ExecuteReader()
                ' R counts the rows added, so Items(R) is the item just created. Each SubItems.Add
                ' appends a subitem whose text is then set, so the subitems sit at indexes 1 to 5:
                ' name, address, area, city and code.
                R = 0
                Do While MainForm.RSS.Read()
                    .Items.Add(IIf(MainForm.RSS("Rno") & "" = "", "", MainForm.RSS("Rno")))
                    .Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS("CusName") & "" = "", "", MainForm.RSS("CusName"))
                    ' Door 12 with add1 Main Road gives 12, Main Road; an empty door number gives
                    ' just Main Road.
                    .Items(R).SubItems.Add(1).Text = IIf(MainForm.RSS("DoorNo") & "" = "", "", MainForm.RSS("DoorNo") & ", ") & IIf(MainForm.RSS("Add1") & "" = "", "", MainForm.RSS("Add1"))
                    .Items(R).SubItems.Add(2).Text = IIf(MainForm.RSS("Area") & "" = "", "", MainForm.RSS("Area"))
                    .Items(R).SubItems.Add(3).Text = IIf(MainForm.RSS("City") & "" = "", "", MainForm.RSS("City"))
                    .Items(R).SubItems.Add(4).Text = IIf(MainForm.RSS("CusCode") & "" = "", "", MainForm.RSS("CusCode"))
                    R = R + 1
                Loop
            End With
        End If
    End Sub

    ''' <summary>
    ''' BackColorSk gets 0 when the name box loses focus and 1 when it gains it.
    ''' </summary>
    Private Sub TxtOper_Name_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOper_Name.Leave
        BackColorSk(eventSender, 0)
    End Sub

    Private Sub TxtOper_Name_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOper_Name.Enter
        BackColorSk(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Enter moves focus along the address fields: TxtSo, TxtCo, TxtDoorNo, TxtAddress1, then
    ''' TxtAddress2. Shift is KeyData divided by &amp;H10000: Shift gives 1, Ctrl 2 and Alt 4,
    ''' summed when held together.
    ''' </summary>
    Private Sub TxtSo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtSo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            TxtCo.Focus()
        End If
    End Sub

    Private Sub TxtCo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtCo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            TxtDoorNo.Focus()
        End If
    End Sub

    Private Sub TxtDoorNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtDoorNo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            TxtAddress1.Focus()
        End If
    End Sub

    Private Sub TxtAddress1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtAddress1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            TxtAddress2.Focus()
        End If
    End Sub

End Class
