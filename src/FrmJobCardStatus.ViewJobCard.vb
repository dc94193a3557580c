' Lists job cards from the JobWorks table in the Msf grid, colours each row by a derived status,
' and lets the user export or print the result. CmdView_Click builds its query only from the
' filter controls that hold text. The job-card combo's Enter and selection handlers load one
' card's values into those same controls. After the Enter path loads a card, it calls
' CmdView_Click, so the grid narrows to rows that match that card. CheckBox1's Enter key also runs
' the search, and grid keys F4 and P export and print.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Partial Public Class FrmJobCardStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the SELECT from the filter controls, fills a DataSet, binds it to Msf, sets column
    ''' widths and then paints every data row by its Status value. It runs from the button, from
    ''' CheckBox1's Enter key and after a job card loads through CboJobCardNo's Enter key.
    ''' </summary>
    Private Sub CmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdView.Click

        ' The connection opens before the query text exists and is closed only in the Finally
        ' after Fill, so it stays open while the filters are appended.
        Dim ConTran As New SqlConnection
        ConTran.ConnectionString = TranStr
        ConTran.Open()
        Dim adp_item As SqlDataAdapter
        Dim ds_item As DataSet
        Dim StrQry As String
        Dim CmdQry As New SqlCommand
        ' The CASE tests DeliveryDate, then ReturnDate, then ReadyDate, so a card with both a
        ' ready and a delivery date shows DELIVERED. A card with none of the three shows PENDING.
        ' The time columns join style 103's dd/mm/yyyy with the last seven characters of style
        ' 100, so a receipt at 10:30 in the morning ends in "10:30AM".
        StrQry = "Select RDate,JobCardNo,JobCardRecIssNo JobNo,CusName,Brand,IMEINO,Complaints,OthRemarks Others,(case when isnull(DeliveryDate,'')<>'' then 'DELIVERED' " & _
                 " when isnull(ReturnDate,'')<>'' then 'RETURN' " & _
                 " when isnull(ReadyDate,'')<>'' then 'READY' else 'PENDING' end) Status,RecdStaff,EstAmount,Advance,MakCharge Amount," & _
                 "CONVERT(VARCHAR(10), RecdTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), RecdTime, 100),7)) JobDateTime," & _
                 "CONVERT(VARCHAR(10), ReadyTime, 103) +  ' ' +  LTrim(Right(CONVERT(VARCHAR(20), ReadyTime, 100),7)) ReadyTimes" & _
                 " from JobWorks where isnull(de,'')<>'Y' "

        ' The date range applies only while CheckBox1 is ticked. Its bounds go into the SQL as
        ' dd/MMM/yyyy text rather than as parameters.
        If CheckBox1.Checked Then
            StrQry = StrQry & " and RDate Between '" & Format(DtpFrDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpToDate.Value, "dd/MMM/yyyy") & "' "
        End If
        ' Each text filter follows one pattern: a trimmed blank control adds nothing, otherwise
        ' the column, with NULL read as '', must equal the trimmed text exactly. The value is
        ' passed as a named parameter on CmdQry.
        If Trim(CboStaff.Text) <> "" Then
            StrQry = StrQry & " and isnull(RecdStaff,'')=@RecdStaff "
            CmdQry.Parameters.AddWithValue("@RecdStaff", Trim(CboStaff.Text))
        End If
        If Trim(CboBrand.Text) <> "" Then
            StrQry = StrQry & " and isnull(Brand,'')=@Brand "
            CmdQry.Parameters.AddWithValue("@Brand", Trim(CboBrand.Text))
        End If
        If Trim(CboModel.Text) <> "" Then
            StrQry = StrQry & " and isnull(ModelNo,'')=@ModelNo "
            CmdQry.Parameters.AddWithValue("@ModelNo", Trim(CboModel.Text))
        End If
        If Trim(CboIMEINo.Text) <> "" Then
            StrQry = StrQry & " and isnull(IMEINo,'')=@IMEINo "
            CmdQry.Parameters.AddWithValue("@IMEINo", Trim(CboIMEINo.Text))
        End If
        If Trim(CboCompalaints.Text) <> "" Then
            StrQry = StrQry & " and isnull(Complaints,'')=@Complaints "
            CmdQry.Parameters.AddWithValue("@Complaints", Trim(CboCompalaints.Text))
        End If
        If Trim(CboRemarks.Text) <> "" Then
            StrQry = StrQry & " and isnull(OthRemarks,'')=@OthRemarks "
            CmdQry.Parameters.AddWithValue("@OthRemarks", Trim(CboRemarks.Text))
        End If
        ' Both bounds come from the same picker value, so this filter asks for DueDate within a
        ' single day.
        If DtpDeliveryDate.Checked Then
            StrQry = StrQry & " and DueDate Between '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' and '" & Format(DtpDeliveryDate.Value, "dd/MMM/yyyy") & "' "
        End If
        If Trim(CboJobCardNo.Text) <> "" Then
            StrQry = StrQry & " and isnull(JobCardNo,'')=@JobCardNo "
            CmdQry.Parameters.AddWithValue("@JobCardNo", Trim(CboJobCardNo.Text))
        End If

        If Trim(TxtCellNo.Text) <> "" Then
            StrQry = StrQry & " and isnull(CellNo,'')=@CellNo "
            CmdQry.Parameters.AddWithValue("@CellNo", Trim(TxtCellNo.Text))
        End If
        If Trim(TxtPhone.Text) <> "" Then
            StrQry = StrQry & " and isnull(CellNo1,'')=@CellNo1 "
            CmdQry.Parameters.AddWithValue("@CellNo1", Trim(TxtPhone.Text))
        End If
        If Trim(TxtName.Text) <> "" Then
            StrQry = StrQry & " and isnull(CusName,'')=@CusName "
            CmdQry.Parameters.AddWithValue("@CusName", Trim(TxtName.Text))
        End If
        ' The ordering is applied after every filter, because the WHERE conditions must all
        ' precede ORDER BY in the statement.
        StrQry = StrQry & " Order by RDate,RecIssno,RefNo "

        CmdQry.CommandText = StrQry
        CmdQry.Connection = ConTran
        adp_item = New SqlDataAdapter(CmdQry)
        ds_item = New DataSet
        Try
            ' The table name carries the Node_Id suffix and must match the name used to fetch the
            ' table when binding below.
            adp_item.Fill(ds_item, "SKJobCardSta" & Node_Id)
        Finally
            ConTran.Close()
        End Try
        With Msf
            ' Setting DataSource to Nothing first makes the grid drop the previous result before
            ' it binds the new table.
            .DataSource = Nothing
            .DataSource = ds_item.Tables("SKJobCardSta" & Node_Id)
            ' Widths and visibility are set by column position, not by name. If the SELECT list is
            ' reordered, each setting lands on a different field, and the grid needs at least
            ' fifteen columns or Cols(14) fails.
            .Cols(0).Visible = False
            .Cols(1).Width = 125
            .Cols(2).Visible = False
            .Cols(3).Width = 150
            .Cols(4).Width = 150
            .Cols(5).Width = 150
            .Cols(6).Width = 150
            .Cols(7).Width = 150
            .Cols(8).Width = 90
            .Cols(9).Width = 150
            .Cols(10).Width = 75
            .Cols(11).Width = 75
            .Cols(12).Width = 75
            .Cols(13).Width = 135
            .Cols(14).Width = 135
            .Refresh()

            Dim CsMalayalam As CellStyle = Nothing

            ' New named styles are added to the grid's style collection on every search, each
            ' holding only a background colour.
            CsMalayalam = .Styles.Add("Yellow")
            CsMalayalam.BackColor = Color.Yellow

            Dim CsUTF8 As CellStyle = Nothing

            CsUTF8 = .Styles.Add("Cyan")
            CsUTF8.BackColor = Color.Cyan

            Dim CsLatha As CellStyle = Nothing

            CsLatha = .Styles.Add("White")
            CsLatha.BackColor = Color.White

            Dim csxlstyle As CellStyle = Nothing

            csxlstyle = .Styles.Add("Blue")
            csxlstyle.BackColor = Color.MediumPurple


            Dim csxlstyle1 As CellStyle = Nothing

            csxlstyle1 = .Styles.Add("Green")
            csxlstyle1.BackColor = Color.LightGreen

            Dim csxlstyle2 As CellStyle = Nothing

            csxlstyle2 = .Styles.Add("Rose")
            csxlstyle2.BackColor = Color.LightPink

            Dim csxlstyle3 As CellStyle = Nothing

            csxlstyle3 = .Styles.Add("Gray")
            csxlstyle3.BackColor = Color.LightGray

            Dim csxlstyle4 As CellStyle = Nothing

            csxlstyle4 = .Styles.Add("Orange")
            csxlstyle4.BackColor = Color.Orange

            ' The loop starts at row 1, leaving row 0 unstyled, and reads Status by column name,
            ' so it still works if column positions change. Each matching row gets one style
            ' applied across every column.
            For i As Integer = 1 To .Rows.Count - 1
                If Trim(.Item(i, "Status") & "") = "DELIVERED" Then
                    For C As Integer = 0 To .Cols.Count - 1
                        .SetCellStyle(i, C, csxlstyle1)
                    Next
                ElseIf Trim(.Item(i, "Status") & "") = "READY" Then
                    For C As Integer = 0 To .Cols.Count - 1
                        .SetCellStyle(i, C, CsMalayalam)
                    Next
                ElseIf Trim(.Item(i, "Status") & "") = "RETURN" Then
                    For C As Integer = 0 To .Cols.Count - 1
                        .SetCellStyle(i, C, CsUTF8)
                    Next
                Else
                    ' Every Status other than DELIVERED, READY or RETURN, which in practice means
                    ' PENDING, gets the LightPink "Rose" style.
                    For C As Integer = 0 To .Cols.Count - 1
                        .SetCellStyle(i, C, csxlstyle2)
                    Next
                End If
            Next
        End With
    End Sub

    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click

    End Sub

    ''' <summary>
    ''' F4 saves the grid, including fixed cells, to a chosen .xls file and opens it in Excel
    ''' through late binding. P opens the print, page-setup and preview dialogs for the grid.
    ''' </summary>
    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        If e.KeyCode = Keys.F4 Then
            Dim saveFileDialog As New SaveFileDialog()
            Dim FileName As String = ""
            saveFileDialog.Filter = "(*.xls)|*.xls"
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                FileName = saveFileDialog.FileName
                saveFileDialog.Dispose()
            End If
            ' A cancelled dialog leaves FileName empty, so the user sees a message and the handler
            ' jumps to its end without saving.
            If Trim(FileName) = "" Then
                MsgBox("InValid File")
                GoTo proc_1
            End If
            Msf.SaveExcel(FileName, "JOBCARDSTATUS", FileFlags.IncludeFixedCells)
            Dim xlApp As Object = CreateObject("Excel.Application") ' Open The Excel In Back Ground
            If xlApp Is Nothing Then
                MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
                GoTo proc_1
            End If
            Call xlApp.Workbooks.Open(FileName)
            xlApp.Visible = True
        ElseIf e.KeyCode = Keys.P Then
            ' The print header always shows the From and To pickers' dates, whether or not
            ' CheckBox1 limited the search to that range.
            Dim msg As String = ("JOB CARD STATUS " & Format(DtpFrDate.Value, "dd/MMM/yyyy") & " - " & Format(DtpToDate.Value, "dd/MMM/yyyy"))
            Msf.PrintGrid("JOBCARDSTATUS", PrintGridFlags.ShowPrintDialog Or PrintGridFlags.ShowPageSetupDialog Or PrintGridFlags.ShowPreviewDialog Or PrintGridFlags.FitToPageWidth, msg, " " & vbTab & "Page {0} of {1}")
        End If
proc_1:
    End Sub

    Private Sub CboBrand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBrand.SelectedIndexChanged

    End Sub

    Private Sub CboModel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboModel.Leave
        ' Every focus handler here calls BackColorSk, passing 1 on Enter and 0 on Leave.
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
    ''' Enter looks up the typed job card within the selected branch, copies its fields into the
    ''' filter controls and then re-runs the search. F1 reloads the combo's list.
    ''' </summary>
    Private Sub CboJobCardNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboJobCardNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' cls() runs before the lookup, so the previous card's values are gone even when the
            ' new number is not found.
            Call cls()
            If Trim(CboJobCardNo.Text) <> "" Then
                Dim RsTemp As SqlDataReader
                ' The branch number is the text after the first backtick in CboBranch, read by
                ' Val. For "Main`3", InStr gives 5, Mid from 6 yields "3", and the branch is 3.
                ' Single quotes in the job card number are doubled so that they stay inside the
                ' SQL literal.
                RsTemp = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "'  and Branch=" & Val(Trim(Mid(CboBranch.Text, (InStr(Trim(CboBranch.Text), "`") + 1)))), TranCon)
                If RsTemp.Read Then
                    CboBrand.Text = Trim(RsTemp.Item("Brand") & "")
                    CboIMEINo.Text = Trim(RsTemp.Item("IMEINo") & "")
                    CboModel.Text = Trim(RsTemp.Item("ModelNo") & "")
                    CboRemarks.Text = Trim(RsTemp.Item("OthRemarks") & "")
                    CboCompalaints.Text = Trim(RsTemp.Item("Complaints") & "")
                    CboStaff.Text = Trim(RsTemp.Item("RecdStaff") & "")
                    TxtEstAmount.Text = Format(Val(RsTemp.Item("EstAmount") & ""), "0.00")
                    TxtAdvance.Text = Format(Val(RsTemp.Item("Advance") & ""), "0.00")
                    DtpTranDate.Value = CDate(Format(RsTemp.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt"))
                    TxtFinalAmt.Text = ""
                    TxtCusCode.Text = CStr(Val(RsTemp.Item("CusCode") & ""))
                    ' TxtName is set after TxtCusCode_KeyDown is called, so the card's own CusName
                    ' is what the name box holds afterwards.
                    TxtCusCode_KeyDown(TxtCusCode, E1)
                    TxtName.Text = Trim(RsTemp.Item("CusName") & "")
                    cusflx.Visible = False
                    ' The search runs with the controls just filled, so the grid shows rows
                    ' matching this card's brand, IMEI, model, remarks, complaints, staff and
                    ' name, with no branch condition.
                    CmdView_Click(CmdView, SKClick)
                Else
                    MsgBox("Invalid JobCardNo")
                End If
            Else
                ' A blank number moves focus on to CheckBox1 without a lookup.
                CheckBox1.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' The combo list shows each distinct job card number for the branch, ordered by
            ' JobCardRecIssno.
            CboJobCardNo = FillComboBoxNormal(CboJobCardNo, "Select Distinct JobCardNo Name,JobCardRecIssno Code from JobWorks where isnull(de,'')<>'Y' and Branch=" & Val(Trim(Mid(CboBranch.Text, (InStr(Trim(CboBranch.Text), "`") + 1)))) & " Order by Code", TranCon, "")
        End If
    End Sub

    Private Sub CboJobCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJobCardNo.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Loads the chosen card the same way as the Enter key, but it neither re-runs the search nor
    ''' reports a number that is not found.
    ''' </summary>
    Private Sub CboJobCardNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboJobCardNo.SelectedIndexChanged
        Call cls()
        If Trim(CboJobCardNo.Text) <> "" Then
            Dim RsTemp As SqlDataReader
            RsTemp = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(CboBranch.Text, (InStr(Trim(CboBranch.Text), "`") + 1)))), TranCon)
            If RsTemp.Read Then
                CboBrand.Text = Trim(RsTemp.Item("Brand") & "")
                CboIMEINo.Text = Trim(RsTemp.Item("IMEINo") & "")
                CboModel.Text = Trim(RsTemp.Item("ModelNo") & "")
                CboRemarks.Text = Trim(RsTemp.Item("OthRemarks") & "")
                CboCompalaints.Text = Trim(RsTemp.Item("Complaints") & "")
                CboStaff.Text = Trim(RsTemp.Item("RecdStaff") & "")
                TxtEstAmount.Text = Format(Val(RsTemp.Item("EstAmount") & ""), "0.00")
                TxtAdvance.Text = Format(Val(RsTemp.Item("Advance") & ""), "0.00")
                DtpTranDate.Value = CDate(Format(RsTemp.Item("RecdTime"), "dd/MMM/yyyy   hh : mm tt"))
                TxtFinalAmt.Text = ""
                TxtCusCode.Text = CStr(Val(RsTemp.Item("CusCode") & ""))
                TxtCusCode_KeyDown(TxtCusCode, E1)
                TxtName.Text = Trim(RsTemp.Item("CusName") & "")
                cusflx.Visible = False
            End If
        End If
    End Sub

    Private Sub TxtFinalAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' On Enter, a final amount of zero or less, including a blank box because Val gives 0, needs a
    ''' Yes to continue. The job card must then exist in the selected branch, and the staff box must
    ''' not be blank.
    ''' </summary>
    Private Sub TxtFinalAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFinalAmt.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Val(TxtFinalAmt.Text) <= 0 Then
                If MsgBox("Final Amount is " & Val(TxtFinalAmt.Text) & " Are You Allow?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "R.Sample") = MsgBoxResult.Yes Then

                Else
                    Exit Sub
                End If
            End If
            Dim RsTemp As SqlDataReader
            ' This uses the same branch and quote handling as the job-card lookup. A number that
            ' is not found stops the handler with a message.
            RsTemp = SKDATA("Select * from JobWorks where isnull(de,'')<>'Y' and isnull(JobCardNo,'')='" & Replace(Trim(CboJobCardNo.Text), "'", "''") & "' and Branch=" & Val(Trim(Mid(CboBranch.Text, (InStr(Trim(CboBranch.Text), "`") + 1)))), TranCon)
            If RsTemp.Read Then

            Else
                MsgBox("Invalid JobCardNo")
                Exit Sub
            End If
            If Trim(CboStaff.Text) = "" Then
                MsgBox("Invalid Ready Staff")
                CboStaff.Focus()
            Else

            End If

        Else

        End If
    End Sub

    Private Sub TxtFinalAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFinalAmt.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub CheckBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox1.KeyDown
        ' Enter on the checkbox moves focus to the From date and runs the search with the current
        ' filters.
        If e.KeyCode = Keys.Enter Then
            DtpFrDate.Focus()
            CmdView_Click(CmdView, SKClick)
        End If
    End Sub
End Class
