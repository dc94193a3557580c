' Lists delivered job cards for a date range in the grid and loads one ready but undelivered job
' card into the entry fields for delivery. CmdView_Click queries JobWorks and binds the result to
' Msf. Msf_KeyDown then works on that bound table: F4 exports it, P prints it, and D writes the
' current row to a text file and calls RecPrint. Choosing or entering a job card number fills the
' form from JobWorks rows that are not deleted, are ready, are not yet delivered and belong to the
' chosen branch. Focus moves from discount to the warranty controls, and Enter on the balance
' checks the card again before calling SAV.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class FrmJobCardDelivery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows deliveries whose DeliveryDate falls between the two pickers, both ends included. The
    ''' dates go into the query as text with the month written as a name rather than a number.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        Dim OpnCon As New SqlConnection
        OpnCon.ConnectionString = TranStr
        OpnCon.Open()

        Dim AdoAlter As SqlDataAdapter
        Dim AdoSeaPro As DataSet
        Dim SKSQL As String


        ' Each datetime is shown as dd/mm/yyyy (style 103) plus the trimmed last seven characters
        ' of style 100, which hold the time, such as 9:05AM. FinalRecd treats nulls as 0, so a
        ' TotalAmt of 500 with a null Advance gives 500. Column positions in this select list are
        ' relied on by the Cols(n) settings below.
        SKSQL = "Select CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime," _
              & "CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes," _
              & "CONVERT(VARCHAR(10), DeliveryTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), DeliveryTime, 100),7)) DeliveryTime," _
              & "RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,DeliveryStaff,EstAmount,Advance,MakCharge Amount,Discount,isnull(TotalAmt,0)-isnull(Advance,0) FinalRecd,WarrantyFlag,WarrantyDetails,DeliveryYearControl,DeliveryNo,DeliveryRefNo,DeliveryDate from JobWorks where isnull(de,'')<>'Y' and DeliveryDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' The staff filter applies only when the checkbox is ticked and the combo is not blank. It
        ' matches RecdStaff, not the DeliveryStaff column shown. Single quotes are doubled so a
        ' name containing one stays inside the SQL literal.
        If ChkFilter.Checked = True Then
            If Trim(CboStaff.Text) <> "" Then SKSQL = SKSQL & " and RecdStaff='" & Replace(Trim(CboStaff.Text), "'", "''") & "' "
        End If
        ' RecIssno and RefNo are sorted on but are not selected, so they do not appear in the
        ' grid.
        SKSQL = SKSQL & " Order by RDate,RecIssno,RefNo "
        AdoAlter = New SqlDataAdapter(SKSQL, OpnCon)
        AdoSeaPro = New DataSet
        ' The table name carries Node_Id, and the same name is used to read it back when binding.
        AdoAlter.Fill(AdoSeaPro, "SKJobCardR" & Node_Id)
        ' The connection is released once Fill has copied the rows, and the DataSet stays usable
        ' without it.
        OpnCon.Dispose()
        With Msf
            ' Clearing DataSource first makes the grid rebind and rebuild its columns from the new
            ' table.
            .DataSource = Nothing
            .DataSource = AdoSeaPro.Tables("SKJobCardR" & Node_Id)
            ' These indices follow the select list's order. Adding, removing or moving a column in
            ' the query changes which column each line sizes or hides.
            .Cols(0).Width = 135
            .Cols(1).Width = 135
            .Cols(2).Width = 135
            .Cols(3).Visible = False
            .Cols(4).Width = 125
            .Cols(5).Visible = False
            .Cols(6).Width = 150
            .Cols(7).Width = 150
            .Cols(8).Width = 150
            .Cols(9).Width = 150
            .Cols(10).Width = 150
            .Cols(11).Width = 150
            .Cols(12).Width = 75
            .Cols(13).Width = 75
            .Cols(14).Width = 75
            .Cols(15).Width = 75
            .Cols(16).Width = 75
            .Cols(19).Visible = False
            .Cols(20).Visible = False
            .Cols(21).Visible = False
            .Cols(22).Visible = False

            ' AutoSizeCols resizes columns to their content, so it can replace the widths set
            ' above.
            .AutoSizeCols()
            .Refresh()
        End With
    End Sub

    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub

    ''' <summary>
    ''' F4 exports the grid to Excel, P prints the grid, and D writes the selected row's delivery
    ''' details for RecPrint.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim saveE As New SaveFileDialog
            Dim filenam As String = ""

            saveE.Filter = "(*.xls)|*.xls"

            ' If the dialog is cancelled, filenam stays empty and the next check reports it and
            ' stops.
            If saveE.ShowDialog = Windows.Forms.DialogResult.OK Then
                filenam = saveE.FileName
                saveE.Dispose()
            End If
            If Trim(filenam) = "" Then
                MsgBox("InValid File")
                Exit Sub
            End If
            ' IncludeFixedCells writes the fixed cells as well, and the sheet is named
            ' JOBCARDDELIVERY.
            Msf.SaveExcel(filenam, "JOBCARDDELIVERY", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)

            Dim xlApp As Object
            ' Excel is created by late binding through CreateObject, so the project needs no Excel
            ' interop reference. The saved file is then opened in a visible Excel window.
            xlApp = CreateObject("Excel.Application")
            If xlApp Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
            Else
                xlApp.Workbooks.Open(filenam)
                xlApp.Visible = True
            End If
        ElseIf e.KeyCode = Keys.P Then
            Dim HeadString As String = ""
            ' The heading reads the pickers at print time, not the range used by the last
            ' CmdView_Click.
            HeadString = "JOB CARD DELIVERY " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")

            ' PrintGrid fills {0} and {1} in the footer with the page number and the page count.
            Msf.PrintGrid("JOBCARDDELIVERY", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.AllowCellFormatting Or C1.Win.C1FlexGrid.PrintGridFlags.AllowColorPrinting Or C1.Win.C1FlexGrid.PrintGridFlags.ShowFixedCells, HeadString, " 	Page {0} of {1}")

        ElseIf e.KeyCode = Keys.D Then
            ' Writes one label:value line per field for the current grid row to
            ' SkJobCardPrint.txt. Output mode replaces any earlier contents.
            If (MsgBox("Do You Want Print", vbQuestion + vbYesNo, "S.Solsatro") = vbYes) Then
                With Msf
                    FileOpen(1, SKCurDir & "\SkJobCardPrint.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                    ' Each label is padded to 12 characters so the colons line up, for example
                    ' "RefNo" (5) plus 7 spaces and "YearControl" (11) plus 1. Val turns a blank
                    ' or non-numeric DeliveryRefNo into 0. These values are read by column name,
                    ' so the hidden DeliveryRefNo, DeliveryYearControl and DeliveryDate columns
                    ' must stay in the query.
                    PrintLine(1, "RefNo" & Space(7) & ":" & Val((.Item(.Row, "DeliveryRefNo") & "")))
                    PrintLine(1, "RecIssNo" & Space(4) & ":" & Trim((.Item(.Row, "JobCardNo") & "")))
                    PrintLine(1, "BillType" & Space(4) & ":" & "R")
                    PrintLine(1, "YearControl" & Space(1) & ":" & Trim((.Item(.Row, "DeliveryYearControl") & "")))
                    PrintLine(1, "BillDate" & Space(4) & ":" & Format((.Item(.Row, "DeliveryDate")), "dd/MMM/yyyy"))

                    ' The file is closed before RecPrint runs, so its contents are fully written
                    ' by then.
                    FileClose(1)
                    RecPrint()
                End With
            End If
        End If
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Leave handlers pass 0 and Enter handlers pass 1 to BackColorSk. CboModel, CboIMEINo,
    ''' CboCompalaints and CboStaff get only the Leave call in this file.
    ''' </summary>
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
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter loads the typed job card and reports when no row matches. F1 reloads the combo's list
    ''' of cards.
    ''' </summary>
    Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The form is cleared first, so nothing from a previous card remains when the lookup
            ' fails.
            cls()
            Dim RsJob As SqlDataReader

            ' The branch number is the text after the first backtick in CboBranch. For "Main`3",
            ' InStr returns 5, Mid starts at 6 and Val gives 3. With no backtick, InStr returns 0,
            ' the whole text is used, and Val gives its leading digits or 0.
            RsJob = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')=''  and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            ' Only the first matching row is read.
            If RsJob.Read Then
                CboBrand.Text = Trim((RsJob("Brand") & ""))
                CboIMEINo.Text = Trim(RsJob("IMEINo") & "")
                CboModel.Text = Trim(RsJob("ModelNo") & "")
                CboRemarks.Text = Trim(RsJob("OthRemarks") & "")
                CboCompalaints.Text = Trim(RsJob("Complaints") & "")
                CboStaff.Text = Trim((RsJob("RecdStaff") & ""))
                TxtEstAmount.Text = Format(Val(RsJob("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(RsJob("Advance") & ""), "0.00")
                TxtFinalAmt.Text = Format(Val(RsJob("MakCharge") & ""), "0.00")
                ' This balance leaves out the discount. For example, MakCharge 450 and Advance 100
                ' give 350.00.
                TxtBalance.Text = Format((Val(TxtFinalAmt.Text) - Val(TxtAdvance.Text)), "0.00")
                ' The time goes through text formatted without seconds before it is assigned to
                ' the picker, so seconds are not carried over.
                DtpTranDate.Value = Format((RsJob("RecdTime")), "dd/MMM/yyyy   hh : mm tt")
                ' DueDate is loaded here but replaced by the current time a few lines below, so
                ' the picker ends at the current time.
                DtpDeliveryDate.Value = Format((RsJob("DueDate")), "dd/MMM/yyyy   hh : mm tt")


                TxtCusCode.Text = Val(RsJob("CusCode") & "")
                ' The customer-code key handler runs directly after the code is set. TxtName is
                ' assigned afterwards, so the job row's CusName is what stays in the box.
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(RsJob("CusName") & "")

                cusflx.Visible = False
                DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")
                DtpDeliveryDate.Focus()
            Else
                MsgBox("Invalid JobCardNo")
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' The combo is refilled with distinct card numbers under the same ready, undelivered
            ' and branch filter, sorted by JobCardRecIssno.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')=''  and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
        End If
    End Sub

    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Loads the chosen card in the same way as pressing Enter, but shows no message, reads no
    ''' DueDate and does not move focus. cls runs even for a blank selection, so clearing the combo
    ''' clears the form.
    ''' </summary>
    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        cls()
        If Trim(CboJobCardNo.Text) <> "" Then
            Dim RsJob As SqlDataReader

            RsJob = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')=''  and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)

            If RsJob.Read Then
                CboBrand.Text = Trim((RsJob("Brand") & ""))
                CboIMEINo.Text = Trim(RsJob("IMEINo") & "")
                CboModel.Text = Trim(RsJob("ModelNo") & "")
                CboRemarks.Text = Trim(RsJob("OthRemarks") & "")
                CboCompalaints.Text = Trim(RsJob("Complaints") & "")
                CboStaff.Text = Trim((RsJob("RecdStaff") & ""))
                TxtEstAmount.Text = Format(Val(RsJob("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(RsJob("Advance") & ""), "0.00")
                TxtFinalAmt.Text = Format(Val(RsJob("MakCharge") & ""), "0.00")
                TxtBalance.Text = Format((Val(TxtFinalAmt.Text) - Val(TxtAdvance.Text)), "0.00")
                DtpTranDate.Value = Format((RsJob("RecdTime")), "dd/MMM/yyyy   hh : mm tt")
                DtpDeliveryDate.Value = Now.ToString("dd/MMM/yyyy   hh : mm tt")


                TxtCusCode.Text = Val(RsJob("CusCode") & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(RsJob("CusName") & "")

                cusflx.Visible = False
            End If
        End If
    End Sub

    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        ' KeyDown and KeyPress are both swallowed so typing cannot change the amount. The value
        ' comes only from MakCharge.
        e.Handled = True
    End Sub

    Private Sub TxtFinalAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFinalAmt.KeyPress
        e.Handled = True
    End Sub

    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtFinalAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.TextChanged

    End Sub

    Private Sub CboStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStaff.SelectedIndexChanged

    End Sub

    Private Sub TxtBalance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBalance.Enter
        ' The balance is recomputed on entry, with the discount included. For example, 450 minus
        ' (100 plus 50) gives 300.00.
        TxtBalance.Text = Format((Val(TxtFinalAmt.Text) - Val(Val(TxtAdvance.Text) + Val(TxtDiscount.Text))), "0.00")
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtBalance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBalance.KeyDown
        ' The lookup runs again at save time, so a card that has since been delivered, deleted or
        ' moved out of the branch is refused before SAV. A blank staff combo also stops the save
        ' and returns focus to it.
        If e.KeyCode = Keys.Enter Then
            Dim RsJob As SqlDataReader
            RsJob = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and isnull(ReadyDate,'')<>'' and isnull(DeliveryDate,'')='' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            If RsJob.Read Then
            Else
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Delivery Staff")
                CboStaff.Focus()
                Exit Sub
            End If
            SAV()
        Else
            ' Every other key is swallowed, so Enter is the only action this box responds to.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtBalance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBalance.KeyPress
        ' Character input is swallowed too, so the balance only changes when it is recomputed.
        e.Handled = True

    End Sub

    Private Sub TxtBalance_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles TxtBalance.Layout

    End Sub

    Private Sub TxtBalance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBalance.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtBalance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBalance.TextChanged

    End Sub

    Private Sub TxtDiscount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscount.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscount.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Uses the same formula as TxtBalance_Enter, then moves on to the warranty checkbox.
            TxtBalance.Text = Format((Val(TxtFinalAmt.Text) - Val(Val(TxtAdvance.Text) + Val(TxtDiscount.Text))), "0.00")
            ChkWarranty.Focus()
        End If
    End Sub

    Private Sub TxtDiscount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscount.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub DtpToDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DtpToDate.KeyDown

    End Sub

    Private Sub DtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpToDate.ValueChanged

    End Sub

    Private Sub TxtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDiscount.TextChanged

    End Sub

    Private Sub ChkWarranty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkWarranty.Enter

        BackColorSk(sender, 1)
    End Sub

    Private Sub ChkWarranty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkWarranty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus on from the checkbox to the warranty combo, continuing the
            ' discount, checkbox, combo order.
            CboWarranty.Focus()
        End If
    End Sub

    Private Sub ChkWarranty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkWarranty.Leave
        ' Unlike the other Leave handlers, this one passes 2 to BackColorSk.
        BackColorSk(sender, 2)
    End Sub

End Class
