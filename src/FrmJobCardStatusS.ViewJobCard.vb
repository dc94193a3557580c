' Lists job cards from the JobWorks table in a grid, filtered by whichever search fields are
' filled in, and colours each row by a repair status worked out from its dates. Choosing or typing
' a job card number fills the entry fields from that card, and pressing Enter then runs the same
' grid query. In the grid, F4 saves the rows to an .xls file and opens it in Excel, and P prints
' with preview. The lookup handlers get the branch number from the CboBranch text that follows a
' backquote. They read through TranCon, while the grid query opens its own connection from
' TranStr.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft
Imports Microsoft.VisualBasic
Imports C1.Win.C1FlexGrid

#End Region

Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

#Region "View Click"

    ''' <summary>
    ''' Builds a SELECT on JobWorks that adds a condition only for each non-blank filter, binds the
    ''' result to the grid and colours it. Besides the button, the Enter handlers of CboJobCardNo
    ''' and CheckBox1 call it directly.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdView.Click
        ' The connection stays open for the fill below and is disposed at End Using, so no open
        ' connection is left when the handler ends.
        Using Cn As SqlConnection = New SqlConnection
        Cn.ConnectionString = TranStr : Cn.Open()
        Dim Da As SqlDataAdapter
        Dim Ds As DataSet
        Dim GenStr As String
        Dim Style1 As CellStyle
        Dim Style2 As CellStyle
        Dim Style3 As CellStyle
        Dim Style4 As CellStyle
        Dim Style5 As CellStyle
        Dim Style6 As CellStyle
        Dim Style7 As CellStyle
        Dim Style8 As CellStyle
        Dim t As Integer
        Dim j, n, o, x As Integer

        ' The CASE tests the dates in priority order, so a card with both a ready date and a
        ' delivery date reports DELIVERED. It appears twice, as Status1 and as Status, and the row
        ' colouring reads only Status. The time text takes the dd/mm/yyyy date (style 103) and the
        ' last 7 characters of style 100, trimmed, so 2:05 PM comes out as "2:05PM". The order of
        ' the selected fields matters because the grid hides and sizes its columns by position.
        GenStr = "Select RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,(case when isnull(DeliveryDate,'')<>'' then 'DELIVERED' " & _
                 " when isnull(ReturnDate,'')<>'' then 'RETURN' " & _
                 " when isnull(ReadyDate,'')<>'' then 'READY' else 'PENDING' end) Status1,RecdStaff,EstAmount," & _
                 "Advance,MakCharge Amount,CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime," & _
                 "CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes,BookNo,IMEINO Sno,Convert(varchar,Rdate,103) Dates,CusName Names," & _
                 "(case when isnull(DeliveryDate,'')<>'' then 'DELIVERED' " & _
                 " when isnull(ReturnDate,'')<>'' then 'RETURN' " & _
                 " when isnull(ReadyDate,'')<>'' then 'READY' else 'PENDING' end) Status," & _
                 "Complaints Models,Purity FineNess,OthRemarks FineNumber from JobWorks " & _
                 "where isnull(de,'')<>'Y' "

        ' This date range is applied only while CheckBox1 is ticked. Both ends go in as
        ' dd/MMM/yyyy literals, and BETWEEN includes both ends.
        If CheckBox1.Checked = True Then GenStr = GenStr & " and RDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        ' Each filter compares isnull(column,'') with the trimmed text as an exact match, so
        ' partial text finds nothing. A blank box adds no condition.
        If Trim(CboStaff.Text) <> "" Then GenStr = GenStr & " and isnull(RecdStaff,'')=@RecdStaff "
        If Trim(CboBrand.Text) <> "" Then GenStr = GenStr & " and isnull(Brand,'')=@Brand "
        If Trim(CboModel.Text) <> "" Then GenStr = GenStr & " and isnull(ModelNo,'')=@ModelNo "
        If Trim(CboIMEINo.Text) <> "" Then GenStr = GenStr & " and isnull(IMEINo,'')=@IMEINo "
        If Trim(CboCompalaints.Text) <> "" Then GenStr = GenStr & " and isnull(Complaints,'')=@Complaints "
        If Trim(CboRemarks.Text) <> "" Then GenStr = GenStr & " and isnull(OthRemarks,'')=@OthRemarks "
        ' Both bounds use the same picker value, so a checked due date limits the results to that
        ' one day.
        If DtpDeliveryDate.Checked = True Then GenStr = GenStr & " and DueDate Between '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' "


        If Trim(CboJobCardNo.Text) <> "" Then GenStr = GenStr & " and isnull(JobCardNo,'')=@JobCardNo "
        If Trim(TxtCellNo.Text) <> "" Then GenStr = GenStr & " and isnull(CellNo,'')=@CellNo "
        If Trim(TxtPhone.Text) <> "" Then GenStr = GenStr & " and isnull(CellNo1,'')=@CellNo1 "
        If Trim(TxtName.Text) <> "" Then GenStr = GenStr & " and isnull(CusName,'')=@CusName "

        GenStr = GenStr & " Order by RDate,RecIssno,RefNo "

        ' All ten parameters are added whether or not their placeholders were appended, so this
        ' list does not need to follow the If conditions above.
        Da = New SqlDataAdapter(GenStr, Cn)
        Da.SelectCommand.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
        Da.SelectCommand.Parameters.AddWithValue("@Brand", Trim(CboBrand.Text))
        Da.SelectCommand.Parameters.AddWithValue("@ModelNo", Trim(CboModel.Text))
        Da.SelectCommand.Parameters.AddWithValue("@IMEINo", Trim(CboIMEINo.Text))
        Da.SelectCommand.Parameters.AddWithValue("@Complaints", Trim(CboCompalaints.Text))
        Da.SelectCommand.Parameters.AddWithValue("@OthRemarks", Trim(CboRemarks.Text))
        Da.SelectCommand.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
        Da.SelectCommand.Parameters.AddWithValue("@CellNo", Trim(TxtCellNo.Text))
        Da.SelectCommand.Parameters.AddWithValue("@CellNo1", Trim(TxtPhone.Text))
        Da.SelectCommand.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
        Ds = New DataSet
        ' The table name is suffixed with Node_Id, and the grid binding below looks it up by the
        ' same name.
        Da.Fill(Ds, "SKJobCardSta" & Node_Id)
        With Msf
            ' Clearing DataSource before rebinding makes the grid rebuild its columns from the new
            ' table, not keep those from the last run.
            .DataSource = Nothing
            .DataSource = Ds.Tables("SKJobCardSta" & Node_Id)
            ' Positions 0 to 14 are hidden and 15 to 22 are sized. These are positional, so
            ' adding, removing or reordering fields in the SELECT moves which columns show.
            For t = 0 To 14
                .Cols(t).Visible = False
            Next
            .Cols(15).Width = 55
            .Cols(16).Width = 75
            .Cols(17).Width = 75
            .Cols(18).Width = 200
            .Cols(19).Width = 100
            .Cols(20).Width = 250
            .Cols(21).Width = 60
            .Cols(22).Width = 150
            .Refresh()
            ' Each style is added under a fixed name every time the view runs.
            Style7 = Nothing : Style7 = .Styles.Add("Yellow") : Style7.BackColor = Color.Yellow
            Style2 = Nothing : Style2 = .Styles.Add("Cyan") : Style2.BackColor = Color.Cyan
            Style6 = Nothing : Style6 = .Styles.Add("White") : Style6.BackColor = Color.White
            Style1 = Nothing : Style1 = .Styles.Add("Blue") : Style1.BackColor = Color.MediumPurple
            Style4 = Nothing : Style4 = .Styles.Add("Green") : Style4.BackColor = Color.LightGreen
            Style5 = Nothing : Style5 = .Styles.Add("Rose") : Style5.BackColor = Color.LightPink
            Style3 = Nothing : Style3 = .Styles.Add("Gray") : Style3.BackColor = Color.LightGray
            Style8 = Nothing : Style8 = .Styles.Add("Orange") : Style8.BackColor = Color.Orange

            ' Row 0 is the header row, so colouring starts at row 1. Appending "" turns a DBNull
            ' status into an empty string, which falls to the last branch. DELIVERED rows turn
            ' light green, READY yellow, RETURN cyan, and PENDING or anything else light pink,
            ' across every column.
            For t = 1 To .Rows.Count - 1
                If Trim(.Item(t, "Status") & "") = "DELIVERED" Then
                    For j = 0 To .Cols.Count - 1
                        .SetCellStyle(t, j, Style4)
                    Next j
                ElseIf Trim(.Item(t, "Status") & "") = "READY" Then
                    For x = 0 To .Cols.Count - 1
                        .SetCellStyle(t, x, Style7)
                    Next x
                ElseIf Trim(.Item(t, "Status") & "") = "RETURN" Then
                    For o = 0 To .Cols.Count - 1
                        .SetCellStyle(t, o, Style2)
                    Next o
                Else
                    For n = 0 To .Cols.Count - 1
                        .SetCellStyle(t, n, Style5)
                    Next n
                End If
            Next t
        End With
        End Using
    End Sub
#End Region

#Region "Msf_CLICK"
    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click
    End Sub
#End Region

#Region "Msf_KeyDown"
    ''' <summary>
    ''' F4 exports the grid to Excel and P prints it. Other keys do nothing here.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim sfd As New SaveFileDialog : Dim xlspth As String = ""
            sfd.Filter = "(*.xls)|*.xls"
            ' The dialog is disposed only on OK. On cancel xlspth stays empty, so the check below
            ' shows a message and exits before any file is written.
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then xlspth = sfd.FileName : sfd.Dispose()
            If Trim(xlspth) = "" Then MsgBox("InValid File") : Exit Sub
            ' The grid writes the file itself, including fixed cells so the header row goes with
            ' it, in a sheet named JOBCARDSTATUS.
            Msf.SaveExcel(xlspth, "JOBCARDSTATUS", FileFlags.IncludeFixedCells)
            Dim x As Object
            ' Excel is started through COM late binding, and the saved file is opened in a visible
            ' window.
            x = CreateObject("Excel.Application")
            If x Is Nothing Then MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical) : Exit Sub
            x.Workbooks.Open(xlspth)
            x.Visible = True
        ElseIf e.KeyCode = Keys.P Then
            ' The header shows the From and To picker dates. In the footer, the grid fills {0}
            ' with the page number and {1} with the page count.
            Dim Header As String : Header = "JOB CARD STATUS " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy")
            Msf.PrintGrid("JOBCARDSTATUS", C1.Win.C1FlexGrid.PrintGridFlags.FitToPage Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, Header, " " & vbTab & "Page {0} of {1}")
        End If
    End Sub
#End Region
#Region "CboBrand_SelectedIndexChanged"
    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged
    End Sub
#End Region

#Region "CboModel_Leave"
    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        ' Each Leave handler in this form calls BackColorSk with 0, and each Enter handler calls
        ' it with 1.
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CboModel_SelectedIndexChanged"
    Private Sub CboModel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.SelectedIndexChanged
    End Sub
#End Region

#Region "CboIMEINo_Leave"
    Private Sub CboIMEINo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CboIMEINo_SelectedIndexChanged"
    Private Sub CboIMEINo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboIMEINo.SelectedIndexChanged
    End Sub
#End Region

#Region "CboCompalaints_Leave"
    Private Sub CboCompalaints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CboCompalaints_SelectedIndexChanged"
    Private Sub CboCompalaints_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCompalaints.SelectedIndexChanged
    End Sub
#End Region

#Region "CboStaff_Leave"
    Private Sub CboStaff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStaff.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CboJobCardNo_Enter"
    Private Sub CboJobCardNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Enter
        BackColorSk(sender, 1)
    End Sub
#End Region

#Region "CboJobCardNo_KeyDown"
    ''' <summary>
    ''' On Enter, clears the form through cls, loads the typed job card for the current branch, and
    ''' then refreshes the grid. On F1, refills the dropdown list.
    ''' </summary>
    Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cls()
            If Trim(CboJobCardNo.Text) <> "" Then
                Dim DrRead As SqlDataReader
                ' Single quotes in the job card number are doubled to keep the SQL literal intact.
                ' The branch is the Val of the text after the first backquote: "Main`3" gives
                ' InStr 5, Mid from 6 gives "3", and the branch is 3. Text with no backquote makes
                ' InStr return 0, so Mid keeps the whole text and "Main" becomes 0.
                DrRead = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' " & _
                                " and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
                If DrRead.Read = True Then
                    CboBrand.Text = Trim(DrRead.Item("Brand") & "")
                    CboIMEINo.Text = Trim(DrRead.Item("IMEINo") & "")
                    CboModel.Text = Trim(DrRead.Item("ModelNo") & "")
                    CboRemarks.Text = Trim(DrRead.Item("OthRemarks") & "")
                    CboCompalaints.Text = Trim(DrRead.Item("Complaints") & "")
                    CboStaff.Text = Trim(DrRead.Item("RecdStaff") & "")
                    TxtEstAmount.Text = Format(Val(DrRead.Item("EstAmount") & ""), "0.00")
                    TxtAdvance.Text = Format(Val(DrRead.Item("Advance") & ""), "0.00")
                    ' RecdTime is turned into text and then assigned to a Date property, which
                    ' relies on the text converting back to a date.
                    DtpTranDate.Value = Format(DrRead.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt")

                    TxtFinalAmt.Text = ""
                    ' The customer code is set and its KeyDown handler is called directly. TxtName
                    ' is set after that call, so the job card's stored name is what the box ends
                    ' up showing.
                    TxtCusCode.Text = Val(DrRead.Item("CusCode") & "")
                    TxtCusCode_KeyDown(TxtCusCode, E1)
                    TxtName.Text = Trim(DrRead.Item("CusName") & "")
                    cusflx.Visible = False
                    ' The search boxes were just filled from this record, so the view filters on
                    ' this card's number, brand, IMEI, model, complaints, remarks, staff and name
                    ' together.
                    CmdView_Click(CmdView, SKClick)
                Else
                    MsgBox("Invalid JobCardNo")
                End If
            Else
                ' An empty job card number moves focus to the date-range checkbox without loading
                ' anything.
                CheckBox1.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' Fills the dropdown with the distinct job card numbers of the current branch, ordered
            ' by JobCardRecIssno.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))) & " Order by Code", TranCon, "")
        End If
    End Sub
#End Region

#Region "CboJobCardNo_Leave"
    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CboJobCardNo_SelectedIndexChanged"
    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged

        ' Picking from the list loads the fields the same way as Enter does, but it does not
        ' refresh the grid and shows no message when the card is not found.
        cls()
        Dim DrRead As SqlDataReader
        If Trim(CboJobCardNo.Text) <> "" Then
            DrRead = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            If DrRead.Read = True Then
                CboBrand.Text = Trim(DrRead.Item("Brand") & "")
                CboIMEINo.Text = Trim(DrRead.Item("IMEINo") & "")
                CboModel.Text = Trim(DrRead.Item("ModelNo") & "")
                CboRemarks.Text = Trim(DrRead.Item("OthRemarks") & "")
                CboCompalaints.Text = Trim(DrRead.Item("Complaints") & "")
                CboStaff.Text = Trim(DrRead.Item("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(DrRead.Item("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(DrRead.Item("Advance") & ""), "0.00")
                DtpTranDate.Value = Format(DrRead.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt")

                TxtFinalAmt.Text = ""
                TxtCusCode.Text = Val(DrRead.Item("CusCode") & "")
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(DrRead.Item("CusName") & "")
                cusflx.Visible = False
            End If
        End If
    End Sub
#End Region

#Region "TxtFinalAmt_Enter"
    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub
#End Region

#Region "TxtFinalAmt_KeyDown"
    Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Val gives 0 for blank or non-numeric text, so those amounts, like zero or negative
            ' ones, ask for confirmation. Answering No stops here.
            If Val(TxtFinalAmt.Text) <= 0 Then
                If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "S.Solsatro") = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
            Dim DrRead As SqlDataReader
            ' The card must still exist and not be marked as deleted in the current branch, and a
            ' receiving staff member must be entered. These checks run in that order.
            DrRead = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "'" & _
                        " and Branch=" & Val(Trim(Mid(CboBranch.Text, InStr(Trim(CboBranch.Text), "`") + 1))), TranCon)
            If DrRead.Read = True Then
            Else
                MsgBox("Invalid JobCardNo") : Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Ready Staff")
                CboStaff.Focus() : Exit Sub
            Else

            End If
        Else

        End If
    End Sub
#End Region

#Region "TxtFinalAmt_Leave"
    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

#Region "CheckBox1_CheckedChanged"
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    End Sub
#End Region

#Region "CheckBox1_KeyDown"
    Private Sub CheckBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox1.KeyDown
        ' Enter on the checkbox moves focus to the From date and runs the view with the current
        ' filters.
        If e.KeyCode = Keys.Enter Then
            DtpFrDate.Focus()
            CmdView_Click(CmdView, SKClick)
        End If
    End Sub
#End Region

End Class
