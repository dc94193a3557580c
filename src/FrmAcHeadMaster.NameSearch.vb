' Drives an incremental party search. Every edit of the name box shows a results frame. Once at
' least two non-blank characters are typed, it queries the Customer table for rows whose name, or
' whose dealer seal in the AcHeadMaster table of the TRANDB database, starts with the text. The
' delete check box, the group filter with its sub-group combo, and the company code together pick
' one of several SQL variants. The command and reader live on MainForm as StrSql and RSS, so this
' handler replaces whatever those shared fields held and closes the connection when done. Rows
' fill cusflx, and LstAlpha gets a parallel letter per row.
Imports System.Data.SqlClient
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every keystroke, so each change rebuilds the list from scratch and nothing is kept
    ''' between calls.
    ''' </summary>
    Private Sub TxtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtName.TextChanged
        Dim Lvw As ListView
        ' When ad equals 7 the handler returns before touching the frame, so the frame and both
        ' lists keep their current state.
        If ad = 7 Then Exit Sub
        Lvw = cusflx
        ' The frame is shown and placed at a fixed position on every change, even when the text is
        ' too short to search, so with one character typed it still shows the previous results.
        CusFrame.Visible = True
        CusFrame.Left = 6
        CusFrame.Top = 128
        CusFrame.Width = 938
        CusFrame.Height = 489
        ' Needs at least two characters after trimming: "a" runs no search, while "ab" does.
        If Len(Trim(TxtName.Text)) > 1 Then
            ' Clear removes columns as well as items, which is why both lists get their columns
            ' added again below on each search.
            Lvw.Clear()
            LstAlpha.Clear()
            LstAlpha.Columns.Add("X", 25, HorizontalAlignment.Center)
            ' The first column is one pixel wide and holds rno as the item text, so it is
            ' effectively hidden; the remaining seven columns line up, in order, with the seven
            ' subitems added in the read loop.
            Lvw.Columns.Add("CusNo", 1, HorizontalAlignment.Center)
            Lvw.Columns.Add("     Party Name", 150, HorizontalAlignment.Left)
            Lvw.Columns.Add("Mobile/Phone", 150, HorizontalAlignment.Left)
            Lvw.Columns.Add("     Address", 145, HorizontalAlignment.Left)
            Lvw.Columns.Add("  Area", 145, HorizontalAlignment.Left)
            Lvw.Columns.Add("     City", 145, HorizontalAlignment.Left)
            Lvw.Columns.Add("Partycode", 100, HorizontalAlignment.Left)
            Lvw.Columns.Add("Seal", 50, HorizontalAlignment.Left)
            ' With ChkDelete checked, customer rows are not filtered on de, so rows whose de is
            ' 'Y' are included; unchecked, those rows are excluded.
            If ChkDelete.Checked = True Then
                ' A group filter with a blank sub-group produces the same SQL as no group filter
                ' at all; only a non-blank sub-group adds the AcSubGroup restriction.
                If ChkGroupFilter.Checked = True Then
                    If Trim(CboSubGroup.Text) = "" Then
                        ' For these twelve company codes the seal comes from an inner join.
                        ' Customers without an AcHeadMaster row are dropped, and a customer with
                        ' several distinct seals appears once per seal. The other branch takes one
                        ' seal through a Top 1 subquery instead.
                        If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR13") Or (UCase(Trim(compcode)) = "SRR14") Or (UCase(Trim(compcode)) = "SRR15") Or (UCase(Trim(compcode)) = "SRR16") Or (UCase(Trim(compcode)) = "SRR17") Or (UCase(Trim(compcode)) = "SRR18") Or (UCase(Trim(compcode)) = "SRR19") Or (UCase(Trim(compcode)) = "SRR20") Or (UCase(Trim(compcode)) = "SRR21") Or (UCase(Trim(compcode)) = "SRR22") Or (UCase(Trim(compcode)) = "SRR23") Then
                            MainForm.StrSql = New SqlCommand("select distinct D.Cell,D.Phone,D.rno,D.cusname,D.doorno,D.add1,D.area,D.city,D.cuscode,A.DealerSeal Seal from Customer D inner join " & TRANDB & ".Dbo.AcHeadMaster A on A.Cuscode=D.CusCode where (D.cusname like @Name + '%' or A.DealerSeal like @Name + '%') order by D.cusname", MainCon)
                        Else
                            MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where (cusname like @Name + '%'  or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) order by cusname", MainCon)
                        End If
                    Else
                        ' The sub-group query does not test the company code, so every company
                        ' gets the subquery form here.
                        MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where  (cusname like @Name + '%'  or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) and cuscode in(select cuscode from " & TRANDB & ".dbo.acheadmaster where AcSubGroup=@SubGroup ) order by cusname", MainCon)
                    End If
                Else
                    If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR13") Or (UCase(Trim(compcode)) = "SRR14") Or (UCase(Trim(compcode)) = "SRR15") Or (UCase(Trim(compcode)) = "SRR16") Or (UCase(Trim(compcode)) = "SRR17") Or (UCase(Trim(compcode)) = "SRR18") Or (UCase(Trim(compcode)) = "SRR19") Or (UCase(Trim(compcode)) = "SRR20") Or (UCase(Trim(compcode)) = "SRR21") Or (UCase(Trim(compcode)) = "SRR22") Or (UCase(Trim(compcode)) = "SRR23") Then
                        MainForm.StrSql = New SqlCommand("select distinct D.Cell,D.Phone,D.rno,D.cusname,D.doorno,D.add1,D.area,D.city,D.cuscode,A.DealerSeal Seal from Customer D  inner join " & TRANDB & ".Dbo.AcHeadMaster A on A.Cuscode=D.CusCode where (D.cusname like @Name + '%' or A.DealerSeal like @Name + '%') order by D.cusname", MainCon)
                    Else
                        MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where (cusname like @Name + '%' or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) order by cusname", MainCon)
                    End If
                End If
            Else
                If ChkGroupFilter.Checked = True Then
                    If Trim(CboSubGroup.Text) = "" Then
                        If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR13") Or (UCase(Trim(compcode)) = "SRR14") Or (UCase(Trim(compcode)) = "SRR15") Or (UCase(Trim(compcode)) = "SRR16") Or (UCase(Trim(compcode)) = "SRR17") Or (UCase(Trim(compcode)) = "SRR18") Or (UCase(Trim(compcode)) = "SRR19") Or (UCase(Trim(compcode)) = "SRR20") Or (UCase(Trim(compcode)) = "SRR21") Or (UCase(Trim(compcode)) = "SRR22") Or (UCase(Trim(compcode)) = "SRR23") Then
                            ' Unlike the ChkDelete branch, both the customer and the joined
                            ' AcHeadMaster row must have de other than 'Y'; isnull makes a null de
                            ' count as not 'Y'.
                            MainForm.StrSql = New SqlCommand("select distinct D.Cell,D.Phone,D.rno,D.cusname,D.doorno,D.add1,D.area,D.city,D.cuscode,A.DealerSeal Seal from Customer D  inner join " & TRANDB & ".Dbo.AcHeadMaster A on A.Cuscode=D.CusCode where isnull(D.de,'')<>'Y' and isnull(A.De,'')<>'Y' and (D.cusname like @Name + '%'  or A.DealerSeal like @Name + '%') order by D.cusname", MainCon)
                        Else
                            MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and (cusname like @Name + '%'  or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) order by cusname", MainCon)
                        End If
                    Else
                        MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and (cusname like @Name + '%' or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) and cuscode in(select cuscode from " & TRANDB & ".dbo.acheadmaster where AcSubGroup=@SubGroup and isnull(de,'')<>'Y') order by cusname", MainCon)
                    End If
                Else
                    If (UCase(Trim(compcode)) = "SRR09") Or (UCase(Trim(compcode)) = "SRR13") Or (UCase(Trim(compcode)) = "SRR14") Or (UCase(Trim(compcode)) = "SRR15") Or (UCase(Trim(compcode)) = "SRR16") Or (UCase(Trim(compcode)) = "SRR17") Or (UCase(Trim(compcode)) = "SRR18") Or (UCase(Trim(compcode)) = "SRR19") Or (UCase(Trim(compcode)) = "SRR20") Or (UCase(Trim(compcode)) = "SRR21") Or (UCase(Trim(compcode)) = "SRR22") Or (UCase(Trim(compcode)) = "SRR23") Then
                        MainForm.StrSql = New SqlCommand("select distinct D.Cell,D.Phone,D.rno,D.cusname,D.doorno,D.add1,D.area,D.city,D.cuscode,A.DealerSeal Seal from Customer D inner join " & TRANDB & ".Dbo.AcHeadMaster A on A.Cuscode=D.CusCode where isnull(D.de,'')<>'Y' and isnull(A.de,'')<>'Y' and (D.cusname like @Name + '%' or A.DealerSeal like @Name + '%')  order by D.cusname", MainCon)
                    Else
                        MainForm.StrSql = New SqlCommand("select distinct Cell,Phone,rno,cusname,doorno,add1,area,city,cuscode,(Select Top 1 DealerSeal from " & TRANDB & ".Dbo.AcHeadMaster where Cuscode=D.CusCode) Seal from Customer D where isnull(de,'')<>'Y' and (cusname like @Name + '%' or CusCode in(Select Distinct CusCode from " & TRANDB & ".Dbo.AcHeadMaster where DealerSeal like @Name + '%' and isnull(de,'')<>'Y')) order by cusname", MainCon)
                    End If
                End If
            End If
            ' The typed text goes in as a parameter and is matched as a prefix through @Name +
            ' '%'. Any % or _ the user types still acts as a LIKE wildcard. Only TRANDB is spliced
            ' into the SQL text.
            MainForm.StrSql.Parameters.AddWithValue("@Name", Trim(TxtName.Text))
            ' @SubGroup is added for every variant; SqlClient accepts a parameter the text does
            ' not reference, so the variants without AcSubGroup are unaffected.
            MainForm.StrSql.Parameters.AddWithValue("@SubGroup", Trim(CboSubGroup.Text))
            ' Closing first matters because Open throws if the shared connection was left open by
            ' an earlier caller.
            If MainForm.StrSql.Connection.State <> ConnectionState.Closed Then MainForm.StrSql.Connection.Close()
            MainForm.StrSql.Connection.Open()
            MainForm.StrSql.ExecuteNonQuery()
            ' The reader is held in MainForm.RSS, so nothing else may use that field or the
            ' connection until the Finally block closes them.
            MainForm.RSS = MainForm.StrSql.ExecuteReader
            Try
            ' The counter is reset so that Lvw.Items(R) addresses the item just added for the
            ' current row; this holds only because the list was cleared above.
            R = 0

            While MainForm.RSS.Read
                ' Appending "" turns DBNull into an empty string, so null columns show blank
                ' instead of breaking the comparison.
                Lvw.Items.Add(IIf(MainForm.RSS.Item("Rno") & "" = "", "", MainForm.RSS.Item("Rno")))
                ' SubItems.Add receives a number that becomes placeholder text, and Text is
                ' overwritten at once; the order of the Add calls, not those numbers, decides
                ' which column each value lands in.
                Lvw.Items(R).SubItems.Add(0).Text = IIf(MainForm.RSS.Item("CusName") & "" = "", "", MainForm.RSS.Item("CusName"))
                ' Cell and Phone are joined with a comma: Cell "111" and Phone "222" give "111,
                ' 222", Cell alone gives "111", and Phone alone gives ", 222".
                Lvw.Items(R).SubItems.Add(1).Text = IIf(MainForm.RSS.Item("Cell") & "" = "", "", MainForm.RSS.Item("Cell") & "") & IIf(MainForm.RSS.Item("Phone") & "" = "", "", ", " & MainForm.RSS.Item("Phone"))
                ' Door number and address line combine the same way: DoorNo "12" and Add1 "abc"
                ' give "12, abc", and a blank DoorNo gives just "abc".
                Lvw.Items(R).SubItems.Add(2).Text = IIf(MainForm.RSS.Item("DoorNo") & "" = "", "", MainForm.RSS.Item("DoorNo") & ", ") & IIf(MainForm.RSS.Item("Add1") & "" = "", "", MainForm.RSS.Item("Add1"))
                Lvw.Items(R).SubItems.Add(3).Text = IIf(MainForm.RSS.Item("Area") & "" = "", "", MainForm.RSS.Item("Area"))
                Lvw.Items(R).SubItems.Add(4).Text = IIf(MainForm.RSS.Item("City") & "" = "", "", MainForm.RSS.Item("City"))
                Lvw.Items(R).SubItems.Add(5).Text = IIf(MainForm.RSS.Item("CusCode") & "" = "", "", MainForm.RSS.Item("CusCode"))
                Lvw.Items(R).SubItems.Add(6).Text = IIf(MainForm.RSS.Item("Seal") & "" = "", "", MainForm.RSS.Item("Seal"))
                R = R + 1
                ' Rows 1 to 24 get letters A to X in LstAlpha. From the 25th row on no letter is
                ' added, so LstAlpha can hold fewer items than Lvw.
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
            End While
            Finally
                ' Runs even if reading fails, and closes the reader before the connection it reads
                ' from.
                MainForm.RSS.Close()
                MainForm.StrSql.Connection.Close()
            End Try
        End If
        ' Only the local reference is dropped; cusflx keeps its columns and items.
        Lvw = Nothing
    End Sub

End Class
