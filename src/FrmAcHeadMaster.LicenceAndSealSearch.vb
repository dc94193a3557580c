' Drives keyboard entry on the account head form. Enter handlers call BackColorSk with 1 and Leave
' handlers call it with 0, and pressing Enter moves focus to the next field in a fixed order, so
' the form can be filled without the mouse. The licence number boxes form a chain: a filled number
' jumps to its matching date picker, and a blank one skips to the next number, ending at CboLocal
' and then TxtDealerSeal. F1 in some combo boxes reloads their items from the database. Typing in
' TxtSealSearch shows CusFrame and refills cusflx with customers whose dealer seal starts with the
' typed text, using the command and reader held on MainForm, with LstAlpha carrying a letter
' beside each of the first 24 rows.
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter handlers here pass 1 to BackColorSk and Leave handlers pass 0, so a field's two calls
    ''' bracket the time it holds focus.
    ''' </summary>
    Private Sub TxtLicenseName1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseName1.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtLicenseName2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseName2.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter on the second licence name goes straight to the first licence number, and other keys
    ''' keep their normal behaviour.
    ''' </summary>
    Private Sub TxtLicenseName2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseName2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtLicenseNo1.Focus()
        End If
    End Sub

    Private Sub TxtLicenseName2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseName2.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtLicenseNo1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo1.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' A number that is blank after Trim, including whitespace only, skips its date picker and
    ''' moves to the next number box, so Enter only visits the dates of licences that were actually
    ''' entered.
    ''' </summary>
    Private Sub TxtLicenseNo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo1.Text) <> "" Then
                DtpLicDate1.Focus()
            Else
                TxtLicenseNo2.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo1.Leave
        BackColorSk(sender, 0)
    End Sub
#Region "4th July 2011"
    Private Sub TxtLicenseNo2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo2.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Same rule as the first number box: a filled number goes to its own date picker, and a blank
    ''' one moves on to the next number.
    ''' </summary>
    Private Sub TxtLicenseNo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo2.Text) <> "" Then
                DtpLicDate2.Focus()
            Else
                TxtLicenseNo3.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo2.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtLicenseNo3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo3.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtLicenseNo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo3.Text) <> "" Then
                DtpLicDate3.Focus()
            Else
                TxtLicenseNo4.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo3.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtLicenseNo4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo4.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtLicenseNo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo4.Text) <> "" Then
                DtpLicDate4.Focus()
            Else
                TxtLicenseNo5.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo4.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtLicenseNo5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo5.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub TxtLicenseNo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo5.Text) <> "" Then
                DtpLicDate5.Focus()
            Else
                TxtLicenseNo6.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo5.Leave
        BackColorSk(sender, 0)
    End Sub
#End Region

    Private Sub cusflx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cusflx.SelectedIndexChanged

    End Sub
    Private Sub TxtLicenseNo6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo6.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' The sixth number box ends the chain: a blank number goes to CboLocal, and CboLocal then
    ''' passes Enter on to TxtDealerSeal.
    ''' </summary>
    Private Sub TxtLicenseNo6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLicenseNo6.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(TxtLicenseNo6.Text) <> "" Then
                DtpLicDate6.Focus()
            Else
                CboLocal.Focus()
            End If
        End If
    End Sub
    Private Sub TxtLicenseNo6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLicenseNo6.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboLocal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboLocal.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboLocal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboLocal.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtDealerSeal.Focus()
        End If
    End Sub
    Private Sub CboLocal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboLocal.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboAreaMaster_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboAreaMaster.SelectedIndexChanged

    End Sub
    Private Sub CboSubLedger_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSubLedger.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Enter validates before moving to CboSalutation. Text over 50 characters after Trim is
    ''' refused with a message and focus stays here. A ledger name with a blank subgroup sends focus
    ''' back to CboSubGroup. An empty ledger name passes both checks.
    ''' </summary>
    Private Sub CboSubLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboSubLedger.KeyDown
        Dim strsql As String
        If e.KeyCode = Keys.Enter Then
            If Len(Trim(CboSubLedger.Text)) > 50 Then
                MsgBox("Not Allow More than 50 Characters")
                Exit Sub
            ElseIf Trim(CboSubGroup.Text) = "" And Trim(CboSubLedger.Text) <> "" Then
                MsgBox("Invalid Group")
                CboSubGroup.Focus()
                Exit Sub
            End If
            CboSalutation.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 rebuilds the list from distinct sub-ledger names in AcHeadMaster on TranCon,
            ' leaving out rows whose de is 'Y'. A null de counts as kept because of isnull.
            strsql = "select distinct AcSubLedgroup Name from AcHeadMaster where isnull(de,'')<>'Y' "
            strsql = strsql + " ORDER BY AcSubLedgroup"
            CboSubLedger = FillComboBoxNormal(CboSubLedger, strsql, TranCon, "")
            ' The combo returned by FillComboBoxNormal is assigned back to the field, and sending
            ' F4 then opens the dropdown so the new list shows at once.
            SendKeys.Send("{f4}")
        End If
    End Sub
    Private Sub CboSubLedger_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboSubLedger.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub TxtOpening_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOpening.Enter
        BackColorSk(sender, 1)
    End Sub
    ''' <summary>
    ''' Val reads the leading number, so "250.5" gives 250.5, while "abc", "0" or a negative amount
    ''' takes the else branch. Only a positive opening goes to the opening type, whose dropdown is
    ''' opened with F4.
    ''' </summary>
    Private Sub TxtOpening_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOpening.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Val(TxtOpening.Text) > 0 Then
                CboOpeningType.Focus()
                SendKeys.Send("{F4}")
            Else
                ' With exactly two branch items, the second one (index 1) is ticked automatically.
                ' LstBranch_KeyDown is then invoked with this same Enter key event, so the branch
                ' list's Enter handling runs without the user pressing Enter there.
                If LstBranch.Items.Count = 2 Then
                    LstBranch.Items.Item(1).Checked = True
                End If
                LstBranch_KeyDown(LstBranch, e)
            End If
        End If
    End Sub
    Private Sub TxtOpening_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOpening.Leave
        BackColorSk(sender, 0)
    End Sub

    Private Sub CboOpeningType_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOpeningType.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboOpeningType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOpeningType.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same auto-tick and hand-off as the zero-opening path of TxtOpening, so both routes
            ' reach the branch list the same way.
            If LstBranch.Items.Count = 2 Then
                LstBranch.Items.Item(1).Checked = True
            End If
            LstBranch_KeyDown(LstBranch, e)
        End If
    End Sub
    Private Sub CboOpeningType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOpeningType.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub CboState_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboState.Enter
        BackColorSk(sender, 1)
    End Sub
    Private Sub CboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboState.KeyDown
        If e.KeyCode = Keys.Enter Then
            TxtPincode.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Unlike the sub-ledger lookup, states come from Customer on MainCon, and the dropdown
            ' is not opened automatically.
            CboState = FillComboBoxNormal(CboState, "Select Distinct State From Customer where isnull(De,'')<>'Y' Order by State", MainCon, "")
        End If
    End Sub
    Private Sub CboState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboState.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtSealSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSealSearch.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' F1 and Down arrow both move focus into the result list so a row can be picked with the
    ''' keyboard.
    ''' </summary>
    Private Sub TxtSealSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSealSearch.KeyDown
        If e.KeyCode = Keys.F1 Then
            cusflx.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            cusflx.Focus()
        End If
    End Sub
    Private Sub TxtSealSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSealSearch.Leave
        BackColorSk(sender, 0)
    End Sub
    Private Sub TxtSealSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSealSearch.TextChanged
        ' The whole refresh, including showing CusFrame, is skipped while ad is 7.
        If ad <> 7 Then
            With cusflx


                ' CusFrame is shown and set to a fixed position and size on every text change,
                ' even when the text is too short to search.
                CusFrame.Visible = True
                CusFrame.Left = 6
                CusFrame.Top = 128
                CusFrame.Width = 938
                CusFrame.Height = 489

                ' A search needs at least two non-space characters. With one or none, the list is
                ' neither cleared nor refilled, so earlier results stay visible: typing "A" leaves
                ' the old list, and "AB" reloads it.
                If Len(Trim(TxtSealSearch.Text)) > 1 Then
                    ' ListView.Clear removes columns as well as items, which is why every header
                    ' is added again on each search.
                    .Clear()
                    LstAlpha.Clear()
                    ' LstAlpha gets a single letter column beside cusflx. The first cusflx column
                    ' holds rno at width 1, so it is nearly hidden but still present as the item
                    ' text.
                    LstAlpha.Columns.Add("X", 25, HorizontalAlignment.Center)
                    .Columns.Add("CusNo", 1, HorizontalAlignment.Center)
                    .Columns.Add("     Party Name", 150, HorizontalAlignment.Left)
                    .Columns.Add("Mobile/Phone", 150, HorizontalAlignment.Left)
                    .Columns.Add("     Address", 145, HorizontalAlignment.Left)
                    .Columns.Add("  Area", 145, HorizontalAlignment.Left)
                    .Columns.Add("     City", 145, HorizontalAlignment.Left)
                    .Columns.Add("Partycode", 100, HorizontalAlignment.Left)
                    .Columns.Add("Seal", 50, HorizontalAlignment.Left)
                    ' ChkDelete ticked drops the Customer filter isnull(de,'')<>'Y', so customers
                    ' marked de = 'Y' appear too. ChkGroupFilter adds a subgroup match only when
                    ' CboSubGroup is not blank; otherwise it falls back to the plain seal search.
                    If ChkDelete.Checked = True Then
                        If ChkGroupFilter.Checked = True Then
                            If Trim(CboSubGroup.Text) = "" Then
                                ' Customers match by prefix: @Seal is joined with '%', so "AB"
                                ' finds seals such as "AB12" and "ABX". The Seal column takes Top
                                ' 1 DealerSeal for the customer with no ORDER BY, so a customer
                                ' with several heads may show any one of their seals.
                                MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') order by cusname", MainCon)
                            Else
                                MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where  cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') and cuscode in(select cuscode from " & TRANDB & ".dbo.acheadmaster where AcSubGroup=@SubGroup ) order by cusname", MainCon)
                            End If
                        Else
                            MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') order by cusname", MainCon)
                        End If

                    Else
                        If ChkGroupFilter.Checked = True Then
                            If Trim(CboSubGroup.Text) = "" Then
                                MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') order by cusname", MainCon)
                            Else
                                ' In this branch the subgroup subquery also skips account heads
                                ' marked de = 'Y', which the ChkDelete-ticked subgroup query does
                                ' not.
                                MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') and cuscode in(select cuscode from " & TRANDB & ".dbo.acheadmaster where AcSubGroup=@SubGroup and isnull(de,'')<>'Y') order by cusname", MainCon)
                            End If
                        Else
                            MainForm.StrSql = New SqlClient.SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and cuscode in(select Cuscode from " & TRANDB & ".Dbo.Acheadmaster where DealerSeal like @Seal + '%') order by cusname", MainCon)
                        End If

                    End If
                    ' Both parameters are added whichever branch was chosen. @SubGroup only
                    ' matters to the subgroup queries.
                    MainForm.StrSql.Parameters.AddWithValue("@Seal", Trim(TxtSealSearch.Text))
                    MainForm.StrSql.Parameters.AddWithValue("@SubGroup", Trim(CboSubGroup.Text))
                    ' The command runs on MainCon, which may already be open. Closing it first
                    ' avoids the exception Open throws on an open connection, and the connection
                    ' is closed again after reading.
                    If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
                    MainForm.StrSql.Connection.Open()
                    MainForm.StrSql.ExecuteNonQuery()
                    MainForm.RSS = MainForm.StrSql.ExecuteReader
                    ' R counts the rows read so far and, because items are only appended to a list
                    ' cleared above, also indexes the item just added.
                    R = 0
                    Do While MainForm.RSS.Read
                        ' Appending "" to a field turns a database null into an empty string
                        ' before the test, so null columns show as blank text. The number passed
                        ' to SubItems.Add is only initial text and is replaced by the assigned
                        ' Text.
                        .Items.Add(IIf(MainForm.RSS.Item("Rno") & "" = "", "", MainForm.RSS.Item("Rno")))
                        .Items(R).SubItems.Add(CInt(0)).Text = IIf(MainForm.RSS.Item("CusName") & "" = "", "", MainForm.RSS.Item("CusName"))
                        ' Cell and Phone are joined as "Cell, Phone", and with Cell blank and
                        ' Phone "221" the cell shows ", 221". The address uses the separator on
                        ' the other side: DoorNo "12" and Add1 "Main Rd" give "12, Main Rd", and a
                        ' blank Add1 leaves "12, ".
                        .Items(R).SubItems.Add(CInt(1)).Text = IIf(MainForm.RSS.Item("Cell") & "" = "", "", MainForm.RSS.Item("Cell") & "") & IIf(MainForm.RSS.Item("Phone") & "" = "", "", ", " & MainForm.RSS.Item("Phone"))
                        .Items(R).SubItems.Add(CInt(2)).Text = IIf(MainForm.RSS.Item("DoorNo") & "" = "", "", MainForm.RSS.Item("DoorNo") & ", ") & IIf(MainForm.RSS.Item("Add1") & "" = "", "", MainForm.RSS.Item("Add1"))
                        .Items(R).SubItems.Add(CInt(3)).Text = IIf(MainForm.RSS.Item("Area") & "" = "", "", MainForm.RSS.Item("Area"))
                        .Items(R).SubItems.Add(CInt(4)).Text = IIf(MainForm.RSS.Item("City") & "" = "", "", MainForm.RSS.Item("City"))
                        .Items(R).SubItems.Add(CInt(5)).Text = IIf(MainForm.RSS.Item("CusCode") & "" = "", "", MainForm.RSS.Item("CusCode"))
                        .Items(R).SubItems.Add(CInt(6)).Text = IIf(MainForm.RSS.Item("Seal") & "" = "", "", MainForm.RSS.Item("Seal"))
                        R = R + 1
                        ' R has already been incremented, so row 1 gets "A", row 2 gets "B", and
                        ' so on up to "X" for row 24. From the 25th row on no letter is added, and
                        ' LstAlpha then has fewer lines than cusflx.
                        If R = 1 Then
                            LstAlpha.Items.Add("A")
                        ElseIf R = 2 Then
                            LstAlpha.Items.Add("B")
                        ElseIf R = 3 Then
                            LstAlpha.Items.Add("C")
                        ElseIf R = 4 Then
                            LstAlpha.Items.Add("D")
                        ElseIf R = 5 Then
                            LstAlpha.Items.Add("E")
                        ElseIf R = 6 Then
                            LstAlpha.Items.Add("F")
                        ElseIf R = 7 Then
                            LstAlpha.Items.Add("G")
                        ElseIf R = 8 Then
                            LstAlpha.Items.Add("H")
                        ElseIf R = 9 Then
                            LstAlpha.Items.Add("I")
                        ElseIf R = 10 Then
                            LstAlpha.Items.Add("J")
                        ElseIf R = 11 Then
                            LstAlpha.Items.Add("K")
                        ElseIf R = 12 Then
                            LstAlpha.Items.Add("L")
                        ElseIf R = 13 Then
                            LstAlpha.Items.Add("M")
                        ElseIf R = 14 Then
                            LstAlpha.Items.Add("N")
                        ElseIf R = 15 Then
                            LstAlpha.Items.Add("O")
                        ElseIf R = 16 Then
                            LstAlpha.Items.Add("P")
                        ElseIf R = 17 Then
                            LstAlpha.Items.Add("Q")
                        ElseIf R = 18 Then
                            LstAlpha.Items.Add("R")
                        ElseIf R = 19 Then
                            LstAlpha.Items.Add("S")
                        ElseIf R = 20 Then
                            LstAlpha.Items.Add("T")
                        ElseIf R = 21 Then
                            LstAlpha.Items.Add("U")
                        ElseIf R = 22 Then
                            LstAlpha.Items.Add("V")
                        ElseIf R = 23 Then
                            LstAlpha.Items.Add("W")
                        ElseIf R = 24 Then
                            LstAlpha.Items.Add("X")
                        End If
                    Loop
                    MainForm.RSS.Close()
                    MainForm.StrSql.Connection.Close()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Calling LstBranch_KeyDown directly from TxtOpening or CboOpeningType does not by itself
    ''' raise this Enter event, so BackColorSk runs here only when the list actually receives focus.
    ''' </summary>
    Private Sub LstBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstBranch.Enter
        BackColorSk(sender, 1)
    End Sub

End Class
