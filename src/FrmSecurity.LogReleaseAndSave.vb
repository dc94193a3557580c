Imports System
Imports System.Data.SqlClient
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases an operator's lock. Only an Operator row with Lok='Y' qualifies. The code is the
    ''' number after the backtick in CboOperator, as in "Admin`12" giving 12. If the text has no
    ''' backtick or the number is not numeric, Val gives 0 and Oper_Code=0 is queried.
    ''' </summary>
    Private Sub cmdOperLogRelease_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOperLogRelease.Click
        Dim SRReadW As SqlDataReader
        SRReadW = conset.SKDATA("Select * from Operator where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & " and Lok='Y'", conset.MainCon)
        If SRReadW.Read = True Then
            Dim SQL As String
            ' The name is the text before the backtick. When there is no backtick, InStr returns
            ' 0, so Math.Max turns the length -1 into 0 and the name is empty. Quotes are doubled
            ' for the literal. ServerDate comes from conset, while UpDated and UpTime come from
            ' the local clock. UpTime parts are not zero-padded, so 9:05:07 is stored as 9:5:7.
            ' ReleaseOper_Code records the user code shown on MainForm.
            SQL = "Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks,ReleaseOper_Code) values ('" & Replace(Trim(Mid(CboOperator.Text, 1, Math.Max(InStr(Trim(CboOperator.Text), "`") - 1, 0))), "'", "''") & "'," & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) & ",'" & Format(conset.ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(conset.Node_Id) & "','O','LOGRELEASE'," & Val(MainForm.lblUserCode.Text) & ")"
            ' The log row is written before the lock is cleared. If the update below fails, the
            ' log row remains and Lok stays 'Y'.
            If conset.SKCREATE(SQL, conset.MainCon) = True Then
                If conset.SKCREATE("Update Operator set Lok='' where Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), conset.MainCon) = False Then
                    Call MsgBox("Log Clear Failure Kindly Retry")
                    Exit Sub
                End If
            Else
                Call MsgBox("Log Clear Failure Kindly Retry")
                Exit Sub
            End If
            Call MsgBox("Log Released")
        Else
            ' Reached both for an unknown code and for an operator whose Lok is not 'Y'.
            Call MsgBox("This User [ " & Trim(Mid(CboOperator.Text, 1, Math.Max(InStr(Trim(CboOperator.Text), "`") - 1, 0))) & " ] Not Exist in Log")
        End If
    End Sub

    Private Sub Cbo3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo3.Enter
        Call BackColorSk(sender, 1)
    End Sub

    Private Sub Cbo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbo3.KeyDown
        ' Reloads the grid from Cbo3 when Return is pressed. Unlike GenerateView, only ticked
        ' items are used. Their codes are placed in the query as quoted literals, not as
        ' parameters.
        If e.KeyCode = Keys.Return Then
            Dim CONS As SqlConnection
            Dim DACS As SqlDataAdapter
            Dim DTS As DataSet
            CONS = New SqlConnection
            CONS.ConnectionString = conset.MainStr
            ' This connection is separate from conset.MainCon. It is used only by the Fill below
            ' and closed right after.
            CONS.Open()
            EntMode = 3
            Dim R As Integer
            Dim SQL As String
            SQL = ""
            With Cbo3
                .Visible = True
                For R = 1 To .Items.Count - 1
                    ' Item 0 is the "ALL" row. While it is ticked, each later item is ticked as
                    ' the loop reaches it, so every listed item is included.
                    If .Items.Item(0).Checked = True Then
                        .Items.Item(R).Checked = True
                    End If
                    If .Items.Item(R).Checked = True Then
                        ' The "ALL" row is skipped by comparing the first ten characters of the
                        ' trimmed text.
                        If Trim(Mid(Trim(.Items.Item(R).Text), 1, 10)) <> "ALL" Then
                            ' Takes the part after the backtick, doubles any quotes and adds a
                            ' trailing comma. For example, "Sales`SK01" appends 'SK01', to the
                            ' list.
                            SQL = SQL & "'" & Replace(Trim(Trim(Mid(.Items.Item(R).Text, InStr(Trim(.Items.Item(R).Text), "`") + 1))), "'", "''") & "',"
                        End If
                    End If
                Next
            End With
            Dim SQLStr As String
            ' The operator's "SK%" rows are always fetched and tagged Sno 9999.
            SQLStr = "select isnull(MainMenuName,'') MainMenuName,isnull(SubMenuName,'') SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,*,9999 Sno from SecurityMast where controlcode like 'SK%' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1)))
            If Trim(SQL) = "" Then
            ElseIf Trim(SQL) = "0" Then
            Else
                ' The trailing comma is dropped before the list goes into in(...). The chosen
                ' codes are appended as a second select tagged Sno 1, so an "SK%" code that was
                ' ticked appears twice.
                If Mid(Trim(SQL), Len(Trim(SQL)), 1) = "," Then
                    SQL = Mid(RTrim(SQL), 1, Len(RTrim(SQL)) - 1)
                    SQLStr = SQLStr & " union all select isnull(MainMenuName,'') MainMenuName,isnull(SubMenuName,'') SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,*,1 Sno from SecurityMast where controlcode in(" & SQL & ") and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1)))
                Else

                End If
            End If
            ' Sorting by sno puts the ticked rows (Sno 1) ahead of the 9999 rows.
            SQLStr = SQLStr & " Order by sno,isnull(MainMenuName,''),isnull(SubMenuName,'') "
            DACS = New SqlDataAdapter(SQLStr, CONS)
            DTS = New DataSet
            DACS.Fill(DTS, "SKSecurityV" & Node_Id)
            CONS.Close()
            With DataProduct.ColumnHeadersDefaultCellStyle()
                .Alignment = DataGridViewContentAlignment.TopLeft
                .BackColor = Color.Yellow
                .ForeColor = Color.Red
                .Font = New System.Drawing.Font(.Font.FontFamily, 10, .Font.Style Or Drawing.FontStyle.Bold, GraphicsUnit.Point)
            End With
            With DataProduct
                .DataSource = Nothing
                .DataSource = DTS.Tables("SKSecurityV" & Node_Id)
                .Refresh()
                ' The layout matches GenerateView, so both handlers show the grid identically.
                .Columns(0).Width = 150
                .Columns(1).Width = 150
                .Columns(2).Width = 250
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Width = 60
                .Columns(6).Width = 60
                .Columns(7).Width = 60
                .Columns(8).Width = 38
                .Columns(9).Width = 38
                .Columns(10).Width = 57
                .Columns(11).Width = 43
                For R = 12 To .ColumnCount - 1
                    .Columns(R).Visible = False
                Next
                .Focus()
            End With
        End If
    End Sub

    Private Sub Cbo3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo3.Leave
        Call BackColorSk(sender, 0)
    End Sub

    Private Sub Cbo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Writes the grid's flags and counts back to SecurityMast. The logged-in user needs a
    ''' non-empty name, a positive code and a SecurityMast row for MnuSecurityMaster with
    ''' visible='Y'. Without that row, the panel is disabled, the labels are cleared and focus
    ''' returns to the password box.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Dim CHK As SqlDataReader
        Dim R As Integer
        If Trim(lblUserName.Text) = "" Then
            MsgBox("Invalid User")
            Exit Sub
        End If
        If Val(lblUserCode.Text) <= 0 Then
            MsgBox("Invalid User Code")
            Exit Sub
        End If
        CHK = conset.SKDATA("select * from SecurityMast with (nolock) where isnull(visible,'')='Y' and ControlCode='MnuSecurityMaster' and Oper_Code=" & Val(lblUserCode.Text), conset.MainCon)
        If CHK.Read = False Then
            MsgBox("You Are Not Authorised")
            PanelSavMast.Enabled = False
            lblUserName.Text = ""
            lblUserCode.Text = ""
            TxtOper_Pass.Focus()
            Exit Sub
        End If
        Dim ECD_Visible As String, ECD_Access As String, ECD_Active As String
        With DataProduct
            For R = 0 To .Rows.Count - 1
                ' The Oper_Code and ControlCode of each row identify the record it updates. They
                ' are not taken from the current combo selections.
                lblEOperCode = Val(.Item("Oper_Code", R).Value)
                lblEControlCode = Trim(.Item("ControlCode", R).Value)
                ' Flags default to "N". Anything other than y or Y after trimming, including a
                ' null cell, is saved as "N".
                ECD_Visible = "N" : ECD_Access = "N" : ECD_Active = "N"
                If UCase(Trim(.Item("Visible", R).Value & "")) = "Y" Then ECD_Visible = "Y"
                If UCase(Trim(.Item("Access", R).Value & "")) = "Y" Then ECD_Access = "Y"
                If UCase(Trim(.Item("Active", R).Value & "")) = "Y" Then ECD_Active = "Y"
                ' Counts go through Val, so a blank or non-numeric cell is saved as 0. Each row is
                ' a separate update, and a failure only reports its control code before moving on.
                ' Earlier rows stay saved, and "UpDate Over" is shown regardless.
                If conset.SKCREATE("update SecurityMast set Visible='" & Trim(ECD_Visible) & "',Access='" & Trim(ECD_Access) & "',Active='" & Trim(ECD_Active) & "',AddCnt=" & Val(Trim(.Item("AddCnt", R).Value & "")) & ",EditCnt=" & Val(Trim(.Item("EditCnt", R).Value & "")) & ",DeleteCnt=" & Val(Trim(.Item("DeleteCnt", R).Value & "")) & ",ViewCnt=" & Val(Trim(.Item("ViewCnt", R).Value & "")) & " where oper_code=" & Val(lblEOperCode) & " and ControlCode='" & Replace(Trim(lblEControlCode), "'", "''") & "'", conset.MainCon) = True Then
                Else
                    MsgBox("Error At " & lblEControlCode)
                End If
            Next
            MsgBox("UpDate Over")
        End With

    End Sub

    ''' <summary>
    ''' Asks for a password through the shared FrmMsgBox dialog. The prompt and title travel in
    ''' MsgMessage and MsgTitle, MsgShow "3" picks the dialog's mode, and the typed text comes back
    ''' in MsgReturn.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        MsgReturn = ""
        MsgMessage = "Enter Password"
        MsgTitle = "K.Anand"
        FrmMsgBox.TxtInput.PasswordChar = "*"
        FrmMsgBox.TxtInput.Text = ""
        MsgShow = "3"
        FrmMsgBox.ShowDialog()
        ' The mask is removed after the dialog closes, so later users of the same dialog see plain
        ' text.
        FrmMsgBox.TxtInput.PasswordChar = ""
        ' The input is trimmed and compared case-insensitively with a fixed value. Any other
        ' input, including cancel with an empty MsgReturn, shows "Invalid Password".
        If UCase(Trim(MsgReturn)) = "NEWBRANCH1382" Then
            FrameRate.Visible = True
            With Msf
                ' Clear empties the whole grid first. Row 0 always gets the digit headers, while
                ' row 1 is filled only for the listed compcode groups, so any other compcode
                ' leaves that row empty.
                .Clear()
                .Item(0, 0) = "No"
                .Item(1, 0) = "0"
                .Item(2, 0) = "1"
                .Item(3, 0) = "2"
                .Item(4, 0) = "3"
                .Item(5, 0) = "4"
                .Item(6, 0) = "5"
                .Item(7, 0) = "6"
                .Item(8, 0) = "7"
                .Item(9, 0) = "8"
                .Item(10, 0) = "9"
                ' compcode is compared trimmed and upper-cased. Each branch writes one fixed
                ' column set, and the groups do not overlap.
                If UCase(Trim(compcode)) = "SRR09" Or UCase(Trim(compcode)) = "SRR13" Or UCase(Trim(compcode)) = "SRR14" Or UCase(Trim(compcode)) = "SRR15" Or UCase(Trim(compcode)) = "SRR16" Or UCase(Trim(compcode)) = "SRR17" Or UCase(Trim(compcode)) = "SRR18" Then
                    .Item(0, 1) = "Flag"
                    .Item(1, 1) = "A"
                    .Item(2, 1) = "5"
                    .Item(3, 1) = "C"
                    .Item(4, 1) = "2"
                    .Item(5, 1) = "Z"
                    .Item(6, 1) = "K"
                    .Item(7, 1) = "3"
                    .Item(8, 1) = "9"
                    .Item(9, 1) = "Y"
                    .Item(10, 1) = "1"
                ElseIf UCase(Trim(compcode)) = "SRR21" Or UCase(Trim(compcode)) = "SRR22" Or UCase(Trim(compcode)) = "SRR23" Or UCase(Trim(compcode)) = "SRR72" Then
                    .Item(0, 1) = "Flag"
                    .Item(1, 1) = "7"
                    .Item(2, 1) = "S"
                    .Item(3, 1) = "K"
                    .Item(4, 1) = "2"
                    .Item(5, 1) = "B"
                    .Item(6, 1) = "R"
                    .Item(7, 1) = "A"
                    .Item(8, 1) = "O"
                    .Item(9, 1) = "U"
                    .Item(10, 1) = "J"
                ElseIf UCase(Trim(compcode)) = "SRR61" Or UCase(Trim(compcode)) = "SRR62" Or UCase(Trim(compcode)) = "SRR63" Then
                    .Item(0, 1) = "Flag"
                    .Item(1, 1) = "A"
                    .Item(2, 1) = "G"
                    .Item(3, 1) = "O"
                    .Item(4, 1) = "D"
                    .Item(5, 1) = "K"
                    .Item(6, 1) = "R"
                    .Item(7, 1) = "I"
                    .Item(8, 1) = "S"
                    .Item(9, 1) = "H"
                    .Item(10, 1) = "N"
                ElseIf UCase(Trim(compcode)) = "SRR25" Then
                    .Item(0, 1) = "Flag"
                    .Item(1, 1) = "V"
                    .Item(2, 1) = "A"
                    .Item(3, 1) = "B"
                    .Item(4, 1) = "K"
                    .Item(5, 1) = "L"
                    .Item(6, 1) = "M"
                    .Item(7, 1) = "N"
                    .Item(8, 1) = "S"
                    .Item(9, 1) = "T"
                    .Item(10, 1) = "U"
                End If
                ' Both columns are centred after filling, whichever branch ran.
                .Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            End With
        Else
            MsgBox("Invalid Password")
            Exit Sub
        End If
    End Sub

    Private Sub Msf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Msf.Click
    End Sub

    Private Sub Msf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Msf.KeyDown
        ' Pressing Escape inside the grid is the only way this form hides FrameRate again.
        If e.KeyCode = Keys.Escape Then FrameRate.Visible = False
    End Sub

    Private Sub TxtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.Enter
        Call BackColorSk(sender, 1)
    End Sub
End Class
