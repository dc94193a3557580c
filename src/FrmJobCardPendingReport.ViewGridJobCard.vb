' Lists pending job cards (JobWorks rows not marked deleted, with no ReadyDate and no ReturnDate)
' in the Msf grid. CmdView_Click builds the SQL from every filter control that holds a value,
' fills a DataSet and binds it to the grid. Picking or typing a job card number reloads that
' card's details into the filter controls. The Enter path then reruns the view, so the grid
' narrows to that card. In the grid, F4 exports to an Excel file and opens it, and P prints with a
' title. Job card lookups are limited to a branch number parsed from CboBranch.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Public Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form

    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim Str As String
        Dim OsCon As New SqlConnection
        OsCon.ConnectionString = TranStr
        OsCon.Open()
        ' RecdTime and ReadyTime become text: the date as dd/mm/yyyy (style 103), then the last
        ' seven characters of style 100 for the time. For example, a time of 9:05 in the morning
        ' gives " 9:05AM", and LTrim turns it into "9:05AM". Every filter below is appended to
        ' these base conditions with AND.
        Str = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime,CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes,RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,RecdStaff,EstAmount,Advance,MakCharge Amount from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')='' and isnull(ReturnDate,'')=''  "
        If CheckBox1.Checked = True Then
            ' The date range applies only while CheckBox1 is ticked. Dates are written with a
            ' month abbreviation rather than a month number.
            Str = Str & " and RDate Between '" & Format(Me.DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(Me.DtpToDate.Value, "dd/MMM/yyyy") & "' "
        End If


        ' Each text filter is added only when its trimmed text is non-empty. Single quotes are
        ' doubled so the typed value stays inside one SQL string literal.
        If Trim(Me.CboStaff.Text) <> "" Then
            Str = Str & " and isnull(RecdStaff,'')='" & Replace(Trim(CboStaff.Text), "'", "''") & "' "
        End If
        If Trim(Me.CboBrand.Text) <> "" Then
            Str = Str & " and isnull(Brand,'')='" & Replace(Trim(CboBrand.Text), "'", "''") & "' "
        End If
        If Trim(Me.CboModel.Text) <> "" Then
            Str = Str & " and isnull(ModelNo,'')='" & Replace(Trim(CboModel.Text), "'", "''") & "' "
        End If
        If Trim(Me.CboIMEINo.Text) <> "" Then
            Str = Str & " and isnull(IMEINo,'')='" & Replace(Trim(CboIMEINo.Text), "'", "''") & "' "
        End If
        If Trim(Me.CboCompalaints.Text) <> "" Then
            Str = Str & " and isnull(Complaints,'')='" & Replace(Trim(CboCompalaints.Text), "'", "''") & "' "
        End If
        If Trim(Me.CboRemarks.Text) <> "" Then
            Str = Str & " and isnull(OthRemarks,'')='" & Replace(Trim(CboRemarks.Text), "'", "''") & "' "
        End If

        If Me.DtpDeliveryDate.Checked = True Then
            ' Both bounds use the same picker value, so only job cards due on that one chosen date
            ' match.
            Str = Str & " and DueDate Between '" & Format(Me.DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' and '" & Format(Me.DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' "

        End If
        If Trim(Me.CboJobCardNo.Text) <> "" Then
            Str = Str & " and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' "
        End If
        If Trim(Me.TxtCellNo.Text) <> "" Then
            Str = Str & " and isnull(CellNo,'')='" & Replace(Trim(TxtCellNo.Text), "'", "''") & "' "
        End If
        If Trim(Me.TxtPhone.Text) <> "" Then
            Str = Str & " and isnull(CellNo1,'')='" & Replace(Trim(TxtPhone.Text), "'", "''") & "' "
        End If
        If Trim(Me.TxtName.Text) <> "" Then
            Str = Str & " and isnull(CusName,'')='" & Replace(Trim(TxtName.Text), "'", "''") & "' "
        End If


        ' The sort uses RecIssno and RefNo, which the select list does not return, after RDate.
        Str = Str & " Order by RDate,RecIssno,RefNo "
        Dim DtJobWork As New SqlDataAdapter(Str, OsCon)
        Dim DsJobWork As New DataSet
        ' The table name built from Node_Id is used again when binding, so the two must match. The
        ' connection is disposed right after Fill because the DataSet keeps the rows without it.
        DtJobWork.Fill(DsJobWork, "SKJobCardR" & Node_Id)
        OsCon.Dispose()

        With Msf
            .DataSource = Nothing
            .DataSource = DsJobWork.Tables("SKJobCardR" & Node_Id)
            ' Widths and visibility are set by column index, so adding or reordering columns in
            ' the select list changes which columns get hidden or resized.
            .Cols(0).Width = 135
            .Cols(1).Visible = False
            .Cols(2).Visible = False
            .Cols(3).Width = 125
            .Cols(4).Visible = False
            .Cols(5).Width = 150
            .Cols(6).Width = 150
            .Cols(7).Width = 150
            .Cols(8).Width = 150
            .Cols(9).Width = 150
            .Cols(10).Width = 150
            .Cols(11).Width = 75
            .Cols(12).Width = 75
            .Cols(13).Width = 75
            .Refresh()
        End With

    End Sub
    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub

    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim sfd As New SaveFileDialog, FILETOSAVE As String = ""

            sfd.Filter = "(*.xls)|*.xls"
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                FILETOSAVE = sfd.FileName
                sfd.Dispose()
            End If

            ' If the dialog is cancelled, FILETOSAVE stays empty, so this message shows and
            ' nothing is exported.
            If Trim(FILETOSAVE) = "" Then MsgBox("InValid File") : Exit Sub


            ' IncludeFixedCells also writes the grid's fixed rows and columns, such as the column
            ' headings, into the sheet named JOBCARDPENDING.
            Msf.SaveExcel(FILETOSAVE, "JOBCARDPENDING", FileFlags.IncludeFixedCells)

            Dim xlApp As Object

            'Start an Excel application
            xlApp = CreateObject("Excel.Application")


            If xlApp Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. " & _
                "This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Excel is late bound through Object, so these calls are resolved at run time and open
            ' the file just saved.
            xlApp.Workbooks.Open(FILETOSAVE)
            xlApp.Visible = True

        ElseIf e.KeyCode = Keys.P Then
            Dim PrintHead As String
            PrintHead = "JOB CARD PENDING "
            ' The title carries the date range only when CheckBox1 has limited the query to that
            ' range.
            If CheckBox1.Checked = True Then PrintHead = PrintHead & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
            ' The print flags are combined by addition. In the footer, the tab moves the page
            ' counter into another footer section, and {0} and {1} receive the page number and the
            ' page count.
            Msf.PrintGrid("JOBCARDPENDING", PrintGridFlags.FitToPageWidth + PrintGridFlags.ShowPreviewDialog + PrintGridFlags.ShowPageSetupDialog + PrintGridFlags.ShowPrintDialog, PrintHead, " " & vbTab & "Page {0} of {1}")
        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    Private Sub CboModel_Leave(sender As Object, e As EventArgs) Handles CboModel.Leave
        ' Leave handlers pass 0 and Enter handlers pass 1 to BackColorSk, so each control's Enter
        ' and Leave pair should stay matched.
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboModel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboModel.SelectedIndexChanged

    End Sub

    Private Sub CboIMEINo_Leave(sender As Object, e As EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboIMEINo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboIMEINo.SelectedIndexChanged

    End Sub

    Private Sub CboCompalaints_Leave(sender As Object, e As EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboCompalaints_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCompalaints.SelectedIndexChanged

    End Sub

    Private Sub CboStaff_Leave(sender As Object, e As EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboJobCardNo_Enter(sender As Object, e As EventArgs) Handles CboJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub CboJobCardNo_KeyDown(sender As Object, e As KeyEventArgs) Handles CboJobCardNo.KeyDown
        ' On Enter the form is cleared first, so fields from an earlier card do not survive a
        ' failed lookup.
        If e.KeyCode = Keys.Enter Then
            cls()
            If Trim(CboJobCardNo.Text) <> "" Then
                Dim DRead1 As SqlDataReader
                ' The branch number is whatever follows the backtick in CboBranch, read with Val.
                ' For example, "Main`3" gives 3. The lookup accepts only pending, undeleted cards
                ' in that branch.
                DRead1 = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))), TranCon)
                If DRead1.Read = True Then
                    With Me
                        CboBrand.Text = Trim(DRead1("Brand") & "")
                        CboIMEINo.Text = Trim(DRead1("IMEINo") & "")
                        CboModel.Text = Trim(DRead1("ModelNo") & "")
                        CboRemarks.Text = Trim(DRead1("OthRemarks") & "")
                        CboCompalaints.Text = Trim(DRead1("Complaints") & "")
                        CboStaff.Text = Trim(DRead1("RecdStaff") & "")
                        TxtEstAmount.Text = Format(Val(DRead1("EstAmount") & ""), "0.00")
                        TxtAdvance.Text = Format(Val(DRead1("Advance") & ""), "0.00")
                        DtpTranDate.Value = Format(DRead1("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                        TxtFinalAmt.Text = ""
                        TxtCusCode.Text = Val(DRead1("CusCode") & "")
                        ' The customer code is loaded, and then its KeyDown handler is run by hand
                        ' so the customer lookup happens without a key press.
                        TxtCusCode_KeyDown(TxtCusCode, E1)
                        TxtName.Text = Trim(DRead1("CusName") & "")
                        cusflx.Visible = False
                        ' Rerunning the view now filters on every field just filled from this card
                        ' (brand, IMEI, model, remarks, complaints, staff, name, job card number),
                        ' plus the date range if CheckBox1 is ticked.
                        CmdView_Click(CmdView, SKClick)

                    End With
                Else
                    MsgBox("Invalid JobCardNo")
                End If
                DRead1.Close()
            Else
                ' With no job card number, Enter just moves on to the date-range checkbox.
                CheckBox1.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then

            ' F1 refills the list with distinct pending job card numbers for the branch, ordered
            ' by JobCardRecIssno.
            Me.CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")


        End If
    End Sub

    Private Sub CboJobCardNo_Leave(sender As Object, e As EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboJobCardNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        ' This handler loads the same fields as the Enter path but does not refresh the grid, and
        ' it shows no message when the card is not found.
        cls()
        If Trim(CboJobCardNo.Text) <> "" Then
            Dim DRead1 As SqlDataReader
            DRead1 = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))), TranCon)
            If DRead1.Read = True Then
                With Me
                    CboBrand.Text = Trim(DRead1("Brand") & "")
                    CboIMEINo.Text = Trim(DRead1("IMEINo") & "")
                    CboModel.Text = Trim(DRead1("ModelNo") & "")
                    CboRemarks.Text = Trim(DRead1("OthRemarks") & "")
                    CboCompalaints.Text = Trim(DRead1("Complaints") & "")
                    CboStaff.Text = Trim(DRead1("RecdStaff") & "")
                    TxtEstAmount.Text = Format(Val(DRead1("EstAmount") & ""), "0.00")
                    TxtAdvance.Text = Format(Val(DRead1("Advance") & ""), "0.00")
                    DtpTranDate.Value = Format(DRead1("RecdTime"), "dd/MMM/yyyy   hh : mm tt")
                    TxtFinalAmt.Text = ""
                    TxtCusCode.Text = Val(DRead1("CusCode") & "")
                    TxtCusCode_KeyDown(TxtCusCode, E1)
                    TxtName.Text = Trim(DRead1("CusName") & "")
                    cusflx.Visible = False
                End With
            End If
            DRead1.Close()
        End If
    End Sub

    Private Sub TxtFinalAmt_Enter(sender As Object, e As EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtFinalAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtFinalAmt.KeyDown
        If e.KeyCode = Keys.Return Then
            ' A zero or negative final amount needs a Yes in the confirmation box; No leaves the
            ' handler.
            If Val(TxtFinalAmt.Text) <= 0 Then If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "J.Doe") = MsgBoxResult.Yes Then Else Exit Sub
            Dim DRead As SqlDataReader
            ' The card is checked again here because the combo text may have changed since it was
            ' loaded.
            DRead = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')=''  and isnull(ReturnDate,'')='' and Branch=" & Val(Trim(Mid(Me.CboBranch.Text, InStr(Trim(Me.CboBranch.Text), "`") + 1))), TranCon)
            ' The reader is closed on both branches before either continuing or exiting.
            If DRead.Read = True Then DRead.Close() Else DRead.Close() : MsgBox("Invalid JobCardNo") : Exit Sub
            ' A staff name is required, and focus goes to CboStaff so it can be entered.
            If Trim(CboStaff.Text) = "" Then MsgBox("Invalid Ready Staff") : CboStaff.Focus() : Exit Sub
        Else

        End If
    End Sub

    Private Sub TxtFinalAmt_Leave(sender As Object, e As EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub CheckBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckBox1.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter on the checkbox moves focus to the start date and refreshes the grid with the
            ' current filters.
            DtpFrDate.Focus()
            CmdView_Click(CmdView, SKClick)


        End If
    End Sub
End Class
