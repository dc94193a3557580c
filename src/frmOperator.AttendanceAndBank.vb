' Handles keyboard navigation, lookups and checks for the operator form's attendance, bank and
' shift fields. Enter moves focus along a fixed chain of controls, F1 fills lookup combos from the
' database, and BackColorSk is called with 1 when a field gains focus and 0 when it loses it.
' Picking an attendance employee reads that employee's row and fills gender, dates, address,
' branch, department and designation. Short names and attendance codes are checked for duplicates
' before focus moves on. The gap between the two shifts is turned into minutes and an hours label,
' and a timer ends the program when the main form's from-date passes its to-date.
Imports System.Data.SqlClient
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On Enter, a non-blank short name is checked against the Customer table's Oper_ShName,
    ''' skipping rows whose de is 'Y'. An empty name skips the check and goes straight to the
    ''' attendance code.
    ''' </summary>
    Private Sub TxtShName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtShName.KeyDown
        If e.KeyCode = 13 Then
            If Trim(TxtShName.Text) <> "" Then
                Dim rsCheck As SqlDataReader
                ' When EntMode is 1, every matching row counts as a duplicate. Otherwise the row
                ' whose CusCode equals the form's CusCode is left out, so a record being edited
                ' does not clash with itself.
                If EntMode = 1 Then
                    rsCheck = SKDATA("Select * from Customer where isnull(Oper_ShName,'')='" & Replace(Trim(TxtShName.Text), "'", "''") & "' and isnull(de,'')<>'Y'", MainCon)
                Else
                    rsCheck = SKDATA("Select * from Customer where isnull(Oper_ShName,'')='" & Replace(Trim(TxtShName.Text), "'", "''") & "' and isnull(de,'')<>'Y' and CusCode<>" & CusCode, MainCon)

                End If
                ' When a duplicate is found, Exit Sub leaves focus on the short name so the user
                ' must change it. The reader is closed on both paths before the connection is used
                ' again.
                If rsCheck.Read Then
                    MsgBox("This ShortName Already Exist")
                    rsCheck.Close()
                    Exit Sub
                End If
                rsCheck.Close()

            End If
            TxtAttnCode.Focus()
        End If
    End Sub

    Private Sub TxtShName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtShName.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboStaffTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaffTime.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboStaffTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboStaffTime.KeyDown


        ' Combo items hold "Name`Code". InStr finds the backtick and Mid takes everything after
        ' it; for example, "RAVI`105" gives position 5, so Mid starts at 6 and returns "105". With
        ' no backtick, InStr returns 0 and the whole text is used.
        If e.KeyCode = 13 Then

            ' The "NONE`0" entry, or any code of 0, skips the lookup and only moves focus on.
            If Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1)) <> "0" Then
                Dim Decode As Double
                Dim Design As String
                Dim rsEmployee As SqlDataReader
                rsEmployee = SKDATA("select * from solrera_web.etimetracklite1.dbo.Employees where EmployeeCode='" & Replace(Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1)), "'", "''") & "' ", MainCon)

                ' If no employee matches, the fields are left as they were and the reader is still
                ' closed below.
                If rsEmployee.Read Then

                    cboGender.Text = UCase(Trim(rsEmployee!Gender & ""))
                    Decode = Val(rsEmployee!DepartmentID & "")
                    Design = Trim(rsEmployee!Designation & "")
                    TxtAttnCode.Text = Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1))
                    DtpJoinDate.Value = Microsoft.VisualBasic.Format(rsEmployee!DOJ, "dd/MMM/yyyy")
                    ' Any status other than WORKING, including an empty one, marks the operator as
                    ' retired.
                    If UCase(Trim(rsEmployee!Status & "")) = "WORKING" Then
                        CboRetd.Text = "NO"
                    Else
                        CboRetd.Text = "YES"
                    End If
                    TxtSo.Text = UCase(Trim(rsEmployee!FatherName & ""))
                    TxtAddress1.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 1, 100))
                    TxtAddress2.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 101, 100))
                    TxtAddress3.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 201, 100))
                    TxtCellNo.Text = Trim(rsEmployee!ContactNo & "")
                    DtpBirthDate.Value = Microsoft.VisualBasic.Format(rsEmployee!DOB, "dd/MMM/yyyy")
                    ' Only company ids 2 and 3 reload the branch list, to branch code 1 and 7
                    ' respectively. Any other id leaves the branch combo as it was.
                    If Val(rsEmployee!CompanyId & "") = 2 Then
                        CboBranch = FillComboBox(CboBranch, "select Branch Name,branchCode Code from Branch where Branchcode=1 order by Branch", HeadMainCon, "")
                    ElseIf Val(rsEmployee!CompanyId & "") = 3 Then
                        CboBranch = FillComboBox(CboBranch, "select Branch Name,branchCode Code from Branch where Branchcode=7 order by Branch", HeadMainCon, "")
                    End If
                    ' The department is found by its numeric id, but the designation is matched by
                    ' its text. Each combo is then set to its first item only if the query
                    ' returned rows.
                    CboDepartment = FillComboBox(CboDepartment, "select Department Name,DepartmentCode Code from Department where departmentcode=" & Decode & " order by Department", HeadMainCon, "")
                    CboDesignation = FillComboBox(CboDesignation, "select Designation Name,DesignationCode Code from Designation where designation='" & Replace(Design, "'", "''") & "' order by Designation", HeadMainCon, "")
                    If CboBranch.Items.Count > 0 Then CboBranch.Text = CboBranch.Items(0)
                    If CboDepartment.Items.Count > 0 Then CboDepartment.Text = CboDepartment.Items(0)
                    If CboDesignation.Items.Count > 0 Then CboDesignation.Text = CboDesignation.Items(0)
                End If
                rsEmployee.Close()
                
            End If
          

            TxtShName.Focus()

        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 loads employees whose company id is not 0 or 1, adds "NONE`0" as an extra entry,
            ' then sends F4 to drop the list open.
            CboStaffTime = FillComboBox1(CboStaffTime, "Select distinct EmployeeName Name,EmployeeCode Code from solrera_web.etimetracklite1.dbo.Employees where isnull(companyid,0) not in(0,1) Order by Name", MainCon, "NONE`0", 0)
            SendKeys.Send("{F4}")
        End If
    End Sub

    Private Sub CboStaffTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaffTime.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Runs the same employee lookup and form fill as pressing Enter in this combo, but does not
    ''' move focus, so a mouse pick fills the form right away.
    ''' </summary>
    Private Sub CboStaffTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaffTime.SelectedIndexChanged


        If Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1)) <> "0" Then
            Dim Decode As Double
            Dim Design As String
            Dim rsEmployee As SqlDataReader
            rsEmployee = SKDATA("select * from solrera_web.etimetracklite1.dbo.Employees where EmployeeCode='" & Replace(Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1)), "'", "''") & "' ", MainCon)

            If rsEmployee.Read Then

                cboGender.Text = UCase(Trim(rsEmployee!Gender & ""))
                Decode = Val(rsEmployee!DepartmentID & "")
                Design = Trim(rsEmployee!Designation & "")
                TxtAttnCode.Text = Trim(Mid(CboStaffTime.Text, InStr(Trim(CboStaffTime.Text), "`") + 1))
                DtpJoinDate.Value = Microsoft.VisualBasic.Format(rsEmployee!DOJ, "dd/MMM/yyyy")
                If UCase(Trim(rsEmployee!Status & "")) = "WORKING" Then
                    CboRetd.Text = "NO"
                Else
                    CboRetd.Text = "YES"
                End If
                TxtSo.Text = UCase(Trim(rsEmployee!FatherName & ""))
                TxtAddress1.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 1, 100))
                TxtAddress2.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 101, 100))
                TxtAddress3.Text = Trim(Mid(UCase(Trim(rsEmployee!PermanentAddress & "")), 201, 100))
                TxtCellNo.Text = Trim(rsEmployee!ContactNo & "")
                DtpBirthDate.Value = Microsoft.VisualBasic.Format(rsEmployee!DOB, "dd/MMM/yyyy")
                If Val(rsEmployee!CompanyId & "") = 2 Then
                    CboBranch = FillComboBox(CboBranch, "select Branch Name,branchCode Code from Branch where Branchcode=1 order by Branch", HeadMainCon, "")
                ElseIf Val(rsEmployee!CompanyId & "") = 3 Then
                    CboBranch = FillComboBox(CboBranch, "select Branch Name,branchCode Code from Branch where Branchcode=7 order by Branch", HeadMainCon, "")
                End If
        
                CboDepartment = FillComboBox(CboDepartment, "select Department Name,DepartmentCode Code from Department where departmentcode=" & Decode & " order by Department", HeadMainCon, "")
                CboDesignation = FillComboBox(CboDesignation, "select Designation Name,DesignationCode Code from Designation where designation='" & Replace(Design, "'", "''") & "' order by Designation", HeadMainCon, "")
                If CboBranch.Items.Count > 0 Then CboBranch.Text = CboBranch.Items(0)
                If CboDepartment.Items.Count > 0 Then CboDepartment.Text = CboDepartment.Items(0)
                If CboDesignation.Items.Count > 0 Then CboDesignation.Text = CboDesignation.Items(0)
            End If
            rsEmployee.Close()

        End If
    End Sub

    Private Sub TxtAttnCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAttnCode.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtAttnCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAttnCode.KeyDown

        ' Checks for a duplicate attendance code in the Operator table, skipping rows whose de is
        ' 'Y'. In edit mode, the current Oper_Code is excluded so the record does not clash with
        ' itself.
        If e.KeyCode = 13 Then
            If Trim(TxtAttnCode.Text) <> "" Then
                Dim rsCheck As SqlDataReader
                If EntMode = 1 Then
                    rsCheck = SKDATA("Select * from Operator where isnull(AttnCode,'')='" & Replace(Trim(TxtAttnCode.Text), "'", "''") & "' and isnull(de,'')<>'Y'", MainCon)
                Else
                    rsCheck = SKDATA("Select * from Operator where isnull(AttnCode,'')='" & Replace(Trim(TxtAttnCode.Text), "'", "''") & "' and isnull(de,'')<>'Y' and Oper_Code<>" & Val(TxtOper_Code.Text), MainCon)

                End If
                If rsCheck.Read Then
                    MsgBox("This AttnCode Already Exist")
                    rsCheck.Close()
                    Exit Sub
                End If
                rsCheck.Close()
            End If
            ' When the attendance frame is shown, focus goes to the shift times. Otherwise the
            ' shift times are bypassed and the password box is cleared before it gets focus.
            If FrameAttnd.Visible = True Then
                DtpFInTime.Focus()
            Else
                TxtUser_Pass.Text = ""
                TxtUser_Pass.Focus()
            End If

        End If
    End Sub

    Private Sub TxtSo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSo.TextChanged

    End Sub

    Private Sub TxtAttnCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAttnCode.Leave
        BackColorSk(sender, 0)

    End Sub

    Private Sub TxtShName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtShName.TextChanged

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click

    End Sub

    Private Sub CboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBranch.SelectedIndexChanged

    End Sub

    Private Sub CboRetd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRetd.SelectedIndexChanged

    End Sub

    Private Sub TxtAttnCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAttnCode.TextChanged

    End Sub

    Private Sub cboGender_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGender.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub cboGender_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGender.KeyDown

        ' A blank gender stops focus here; any non-blank text is accepted.
        If e.KeyCode = 13 Then
            If Trim(cboGender.Text) = "" Then
                MsgBox("Invalid Gender")
            Else
                CboBank.Focus()
            End If

        End If
    End Sub

    Private Sub cboGender_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGender.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboDesignation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboDesignation.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboDesignation.KeyDown


        ' Both the department and the designation combos must carry a nonzero code after the
        ' backtick. A typed name without "`code" parses to 0 and is rejected.
        If e.KeyCode = 13 Then
            If Val(Trim(Mid(Trim(CboDepartment.Text), InStr(Trim(CboDepartment.Text), "`") + 1))) = 0 Then
                MsgBox("Invalid Department")
                Exit Sub
            End If
            If Val(Trim(Mid(CboDesignation.Text, InStr(Trim(CboDesignation.Text), "`") + 1))) = 0 Then
                MsgBox("Invalid Designation")
                Exit Sub
            End If

            ' For a new entry (EntMode 1), retired is forced to NO and the retired combo is
            ' bypassed. In edit mode, focus goes to the retired combo so it can be changed.
            If EntMode = 1 Then
                CboRetd.Text = "NO"
                CboBranch.Focus()
            Else
                CboRetd.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            ' Unlike the employee combo, F1 here fills the list without opening it, and shows only
            ' designations whose active flag is not 'N'.
            CboDesignation = FillComboBox(CboDesignation, "select Designation Name,DesignationCode Code from Designation where isnull(active,'')<>'N' order by Designation", HeadMainCon, "")
        End If
    End Sub

    Private Sub CboDesignation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboDesignation.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboDesignation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboDesignation.SelectedIndexChanged

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' When the main form's from-date is later than its to-date, the timer is stopped first so
        ' the message is not raised again on the next tick. End then terminates the whole
        ' application.
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            Timer1.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub

    Private Sub CboBank_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBank.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboBank.KeyDown

        If e.KeyCode = 13 Then
            ' The bank name is limited to 30 trimmed characters; a longer name keeps focus on the
            ' combo.
            If Len(Trim(CboBank.Text)) > 30 Then
                MsgBox("Allow 30 Characters Only")
            Else
                TxtBankAcNo.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 offers the distinct non-empty bank names already stored on Customer rows whose de
            ' is not 'Y', then sends F4 to open the list.
            CboBank = FillComboBoxNormal(CboBank, "select distinct BankName Name from Customer where isnull(de,'')<>'Y' and isnull(BankName,'')<>'' order by BankName", MainCon, "")
            SendKeys.Send("{f4}")

        End If
    End Sub

    Private Sub CboBank_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBank.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtBankAcNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtBankAcNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBankAcNo.KeyDown

        If e.KeyCode = 13 Then
            TxtIFSCCode.Focus()

        End If
    End Sub

    Private Sub TxtBankAcNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtBankAcNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBankAcNo.TextChanged

    End Sub

    Private Sub TxtIFSCCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIFSCCode.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtIFSCCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtIFSCCode.KeyDown

        If e.KeyCode = 13 Then

            ' After the IFSC code, focus loops back to the short name, which then leads on to the
            ' attendance code.
            TxtShName.Focus()

        End If
    End Sub

    Private Sub TxtIFSCCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtIFSCCode.Leave
        BackColorSk(sender, 0)
    End Sub


    ''' <summary>
    ''' The four shift pickers are chained in order: first in, first out, second in, second out.
    ''' </summary>
    Private Sub DtpFInTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpFInTime.KeyDown

        If e.KeyCode = 13 Then

            DtpFOutTime.Focus()

        End If
    End Sub

    Private Sub DtpFOutTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpFOutTime.KeyDown

        If e.KeyCode = 13 Then

            DtpSInTime.Focus()

        End If
    End Sub


    Private Sub DtpSInTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpSInTime.KeyDown

        If e.KeyCode = 13 Then

            DtpSOutTime.Focus()

        End If
    End Sub

    Private Sub DtpSOutTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpSOutTime.KeyDown

        If e.KeyCode = 13 Then
            ' The lunch break is counted only when both the first-shift out time and the
            ' second-shift in time are checked. It is the minutes from first out to second in; for
            ' example, 13:00 to 13:45 gives 45.
            If DtpSInTime.Checked = True And DtpFOutTime.Checked = True Then
                TxtLunchHrs.Text = Val(DateDiff(DateInterval.Minute, DtpFOutTime.Value, DtpSInTime.Value))

                ' The label shows whole hours, then a dot, then the remaining minutes, not a
                ' decimal fraction. For example, 90 minutes gives "1.30 Hours" and 45 gives "0.45
                ' Hours". A zero or negative gap leaves the label unchanged.
                If Val(TxtLunchHrs.Text) > 0 Then LblHrs.Text = CLng(Val(TxtLunchHrs.Text)) \ 60 & "." & Val(TxtLunchHrs.Text) Mod 60 & " Hours"

            End If
            TxtLunchHrs.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole minutes value on entry so that typing replaces it.
    ''' </summary>
    Private Sub TxtLunchHrs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLunchHrs.Enter
        BackColorSk(sender, 1)
        TxtLunchHrs.SelectionStart = 0
        TxtLunchHrs.SelectionLength = Len(TxtLunchHrs.Text)
    End Sub

    Private Sub TxtLunchHrs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLunchHrs.KeyDown

        If e.KeyCode = 13 Then
            ' Recomputes the hours label from whatever minutes were typed, using the same
            ' hours-dot-minutes form, before moving on to a cleared password box.
            If Val(TxtLunchHrs.Text) > 0 Then LblHrs.Text = CLng(Val(TxtLunchHrs.Text)) \ 60 & "." & Val(TxtLunchHrs.Text) Mod 60 & " Hours"
            TxtUser_Pass.Text = ""
            TxtUser_Pass.Focus()
        End If
    End Sub

    Private Sub TxtLunchHrs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLunchHrs.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub DtpSOutTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpSOutTime.ValueChanged

    End Sub

    Private Sub DtpSInTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpSInTime.ValueChanged

    End Sub
End Class
