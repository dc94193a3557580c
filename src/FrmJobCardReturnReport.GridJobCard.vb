' Handlers for a job card return report form, built on a C1 FlexGrid named Msf and a set of lookup
' combos. A job card number typed with Enter or picked from the list is looked up in JobWorks for
' the branch chosen in CboBranch. Only rows that are returned but not delivered, and whose de flag
' is not 'Y', count. The found row fills the detail fields and runs the customer code lookup. F4
' exports the grid to Excel, P prints it, and Enter in the final amount field checks the job card
' and return staff.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardReturnReport
    Inherits System.Windows.Forms.Form

  Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
    ' F4 saves the grid, fixed cells included, to a user-chosen .xls file and opens it in Excel.
    ' If the dialog is cancelled, File stays empty and the user gets the invalid file message.
    If e.KeyCode = Keys.F4 Then
      Dim FName As New SaveFileDialog
      Dim File As String = ""
      FName.Filter = "(*.xls)|*.xls"
      If FName.ShowDialog() = Windows.Forms.DialogResult.OK Then
        File = FName.FileName
        FName.Dispose()
      End If
      If Trim(File) = "" Then MsgBox("InValid File") : Exit Sub
      Msf.SaveExcel(File, "JOBCARDRETURN", FileFlags.IncludeFixedCells)
      Dim oXL As Object
      ' Late binding through CreateObject means the form needs no Excel reference at compile time.
      oXL = CreateObject("Excel.Application")
      If oXL Is Nothing Then
        MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
        Exit Sub
      End If
      oXL.Workbooks.Open(File)
      oXL.Visible = True
    ElseIf e.KeyCode = Keys.P Then
      Dim Title As String = "JOB CARD RETURN "
      ' The date range goes into the title only when the filter is on. For example, it gives "JOB
      ' CARD RETURN 01/Jan/2024 - 31/Jan/2024".
      If ChkFilter.Checked = True Then Title = Title & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
      ' The footer puts a tab before the page text, and the grid fills in the {0}/{1} page
      ' numbers.
      Msf.PrintGrid("JOBCARDRETURN", PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPreviewDialog Or PrintGridFlags.ShowPageSetupDialog Or PrintGridFlags.ShowPrintDialog, Title, " " & vbTab & "Page {0} of {1}")
    End If
  End Sub
  Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged
  End Sub
  Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
    BackColorSk(sender, 0)
  End Sub
  Private Sub CboModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged
  End Sub
  Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
    BackColorSk(sender, 0)
  End Sub
  Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged
  End Sub
  Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
    BackColorSk(sender, 0)
  End Sub
  Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged
  End Sub
  Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
    BackColorSk(sender, 0)
  End Sub
  Private Sub CboJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Enter
    ' BackColorSk is called with 1 on Enter and 0 on Leave across these controls.
    BackColorSk(sender, 1)
  End Sub
  Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
    ' Enter clears the form with cls before the lookup, so a failed lookup leaves the fields
    ' empty.
    If e.KeyCode = Keys.Enter Then
      cls()
      If Trim(CboJobCardNo.Text) <> "" Then
        ' The branch number is the part of CboBranch.Text after the backtick. For "Main`3", InStr
        ' gives 5, Mid from 6 gives "3", and Val gives 3. With no backtick, InStr is 0, so the
        ' whole text goes to Val, which gives 0 for text such as "Main". Doubling single quotes
        ' keeps a quote typed in the job card number inside the SQL literal.
        Dim RdJOBCARDCLEAR As SqlDataReader = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReturnDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", trancon)
        If RdJOBCARDCLEAR.Read = True Then
          CboBrand.Text = Trim(RdJOBCARDCLEAR("Brand") & "")
          CboIMEINo.Text = Trim(RdJOBCARDCLEAR("IMEINo") & "")
          CboModel.Text = Trim(RdJOBCARDCLEAR("ModelNo") & "")
          CboRemarks.Text = Trim(RdJOBCARDCLEAR("OthRemarks") & "")
          CboCompalaints.Text = Trim(RdJOBCARDCLEAR("Complaints") & "")
          CboStaff.Text = Trim(RdJOBCARDCLEAR("RecdStaff") & "")
          ' A null amount becomes "" and Val gives 0, so the field shows "0.00". A value of 1250
          ' shows as "1250.00".
          TxtEstAmount.Text = Format(Val(RdJOBCARDCLEAR("EstAmount") & ""), "0.00")
          TxtAdvance.Text = Format(Val(RdJOBCARDCLEAR("Advance") & ""), "0.00")
          DtpTranDate.Value = Format(RdJOBCARDCLEAR("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
          TxtFinalAmt.Text = ""

          TxtCusCode.Text = Val((RdJOBCARDCLEAR("CusCode")) & "")
          ' The customer code key handler is called directly with E1 to load customer details. The
          ' name is then set from the job card row, and cusflx is hidden afterward.
          TxtCusCode_KeyDown(TxtCusCode, E1)
          TxtName.Text = Trim(RdJOBCARDCLEAR("CusName") & "")
          cusflx.Visible = False

          ' Only the Enter path refreshes the view. The SelectedIndexChanged handler fills the
          ' same fields without doing so.
          CmdView_Click(CmdView, SKClick)
        Else
          MsgBox("Invalid JobCardNo")
        End If
        RdJOBCARDCLEAR.Close()
      Else
        ' An empty job card number moves focus on to the filter checkbox instead of looking
        ' anything up.
        ChkFilter.Focus()
      End If
    ElseIf e.KeyCode = Keys.F1 Then
      ' F1 fills the list with each distinct open job card for the branch, ordered by its
      ' JobCardRecIssno code.
      CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReturnDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", trancon, "")
    End If
  End Sub
  Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
    BackColorSk(sender, 0)
  End Sub
  Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
    ' This repeats the Enter lookup for a selection from the list. It does not open a message when
    ' nothing matches.
    cls()
    If Trim(CboJobCardNo.Text) <> "" Then
      Dim RdJOBCARDCLEAR As SqlDataReader = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReturnDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", trancon)
      If RdJOBCARDCLEAR.Read = True Then
        CboBrand.Text = Trim(RdJOBCARDCLEAR("Brand") & "")
        CboIMEINo.Text = Trim(RdJOBCARDCLEAR("IMEINo") & "")
        CboModel.Text = Trim(RdJOBCARDCLEAR("ModelNo") & "")
        CboRemarks.Text = Trim(RdJOBCARDCLEAR("OthRemarks") & "")
        CboCompalaints.Text = Trim(RdJOBCARDCLEAR("Complaints") & "")
        CboStaff.Text = Trim(RdJOBCARDCLEAR("RecdStaff") & "")
        TxtEstAmount.Text = Format(Val(RdJOBCARDCLEAR("EstAmount") & ""), "0.00")
        TxtAdvance.Text = Format(Val(RdJOBCARDCLEAR("Advance") & ""), "0.00")
        DtpTranDate.Value = Format(RdJOBCARDCLEAR("RecdTime"), "dd/MMM/yyyy   hh : mm tt")

        TxtFinalAmt.Text = ""

        TxtCusCode.Text = Val((RdJOBCARDCLEAR("CusCode")) & "")
        TxtCusCode_KeyDown(TxtCusCode, E1)
        TxtName.Text = Trim(RdJOBCARDCLEAR("CusName") & "")
        cusflx.Visible = False
      End If
      RdJOBCARDCLEAR.Close()
    End If
  End Sub
  Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
    BackColorSk(sender, 1)
  End Sub
  Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' A zero or negative amount, which includes non-numeric text through Val, goes ahead only if
      ' the user answers Yes.
      If Val(TxtFinalAmt.Text) <= 0 Then
        If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", vbCritical + vbYesNo, "R.Mohan") = vbYes Then
        Else
          Exit Sub
        End If
      End If
      ' The job card is checked again here because it may have been delivered or changed since it
      ' was loaded. The reader is closed on both branches before any further step.
      Dim RdJOBCARD As SqlDataReader = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReturnDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & "", trancon)
      If RdJOBCARD.Read Then
        RdJOBCARD.Close()
      Else
        RdJOBCARD.Close()
        MsgBox("Invalid JobCardNo")
        Exit Sub
      End If
      ' The return staff check runs only after the job card has passed its check.
      If Trim(CboStaff.Text) = "" Then
        MsgBox("Invalid Return Staff")
        CboStaff.Focus()
        Exit Sub
      End If
    Else

    End If
  End Sub
  Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
    BackColorSk(sender, 0)
  End Sub
End Class
