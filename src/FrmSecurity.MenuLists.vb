' Fills three cascading menu pickers on the security form from the main form's menu tree, then
' loads the chosen operator's security rows into a grid. Cbo1 picks a top-level menu, which fills
' Cbo2 with that menu's visible children through ScanSubItems1. Cbo2 picks a child, which rebuilds
' the checked list Cbo3 through ScanSubItems2 and ScanSubItems3. Entries are stored as Text`Tag,
' and each filter compares the part after the backtick with a menu item's Tag, ignoring case. The
' scan routines report back through the form-level ScanMenu and ErrDesc fields, which each caller
' resets before a scan and reads after it; pressing Enter in Cbo2 ends in GenerateView.
Imports System.Windows.Forms.Control
IMPORTS CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class FrmSecurity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter rebuilds Cbo2 the same way a selection change does, then moves focus on to Cbo2.
    ''' </summary>
    Private Sub Cbo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbo1.KeyDown
        Dim MenuItemCol As System.Windows.Forms.MenuItem
        If e.KeyCode = Keys.Enter Then
            With Cbo2
                .Items.Clear()
                .Text = ""
            End With
            For Each MenuItemCol In MainForm.SKMainMenu.MenuItems
                If MenuItemCol.Visible = True Then
                    StrMnuName = CStr(MenuItemCol.Tag)
                    StrMnuText = MenuItemCol.Text
                    ' The code after the backtick is matched to the menu Tag: for "File`MNUFILE",
                    ' InStr gives 5 and Mid from 6 yields "MNUFILE". Text without a backtick makes
                    ' InStr 0, so the whole text is compared. A blank Cbo1 takes every visible
                    ' top-level menu.
                    If (UCase(Mid(Trim(Cbo1.Text), InStr(Trim(Cbo1.Text), "`") + 1)) = UCase(Trim(StrMnuName))) Or Trim(Cbo1.Text) = "" Then
                        StrSubMenuText = ""
                        ' ScanMenu is cleared and ErrDesc emptied so that, after the scan,
                        ' ScanMenu False together with a non-blank ErrDesc means the scan hit an
                        ' error rather than finishing.
                        ScanMenu = False
                        ErrDesc = ""
                        ScanSubItems1(MenuItemCol)
                        If ScanMenu = False And Trim(ErrDesc) <> "" Then
                            ' The scan error is copied into Err.Description so the single message
                            ' box after the loop reports it.
                            Err.Description = ErrDesc
                        End If
                    End If
                End If
            Next
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
            End If
            Cbo2.Focus()
        End If
    End Sub

    Private Sub Cbo1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo1.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Cbo2 is cleared and refilled with the children of each top-level menu that matches Cbo1, so
    ''' its list follows the current Cbo1 text.
    ''' </summary>
    Private Sub Cbo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo1.SelectedIndexChanged
        Dim MenuItemCol As System.Windows.Forms.MenuItem
        With Cbo2
            .Items.Clear()
            .Text = ""
        End With
        For Each MenuItemCol In MainForm.SKMainMenu.MenuItems
            If MenuItemCol.Visible = True Then
                StrMnuName = CStr(MenuItemCol.Tag)
                StrMnuText = MenuItemCol.Text
                If (UCase(Mid(Trim(Cbo1.Text), InStr(Trim(Cbo1.Text), "`") + 1)) = UCase(Trim(StrMnuName))) Or Trim(Cbo1.Text) = "" Then
                    StrSubMenuText = ""
                    ScanMenu = False
                    ErrDesc = ""
                    ScanSubItems1(MenuItemCol)
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then
                        Err.Description = ErrDesc
                    End If
                End If
            End If
        Next
        If Trim(Err.Description) <> "" Then
            MsgBox(Err.Description)
        End If
    End Sub

    Private Sub Cbo2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo2.Enter
        BackColorSk(sender, 1)
    End Sub

    ''' <summary>
    ''' Enter rebuilds Cbo3 like a Cbo2 selection change does, then runs GenerateView, which reads
    ''' the tags now listed in Cbo3.
    ''' </summary>
    Private Sub Cbo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbo2.KeyDown
        Dim MenuItemCol As System.Windows.Forms.MenuItem
        If e.KeyCode = Keys.Enter Then
            With Cbo3
                .Items.Clear()
                .Clear()
                ' Cbo3 is a checked list whose row 0 is the ALL row, padded to 100 characters with
                ' tag X. GenerateView skips that row by starting at index 1.
                .Columns.Add("ALL", 500, HorizontalAlignment.Left)
                .Items.Add(LSet("ALL", 100) & "`" & "X")
            End With
            For Each MenuItemCol In MainForm.SKMainMenu.MenuItems
                If MenuItemCol.Visible = True Then
                    StrMnuName = CStr(MenuItemCol.Tag)
                    StrMnuText = MenuItemCol.Text
                    If (UCase(Mid(Trim(Cbo1.Text), InStr(Trim(Cbo1.Text), "`") + 1)) = UCase(Trim(StrMnuName))) Or Trim(Cbo1.Text) = "" Then
                        ' The matching top-level menu itself is listed, so its own tag is also
                        ' sent to the query.
                        Cbo3.Items.Add(MenuItemCol.Text & "`" & MenuItemCol.Tag)
                        StrSubMenuText = ""
                        ScanMenu = False
                        ErrDesc = ""
                        ScanSubItems2(MenuItemCol)
                        If ScanMenu = False And Trim(ErrDesc) <> "" Then
                            Err.Description = ErrDesc
                        End If
                    End If
                End If
            Next
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
            End If
            Cbo3.Focus()
            GenerateView()
        End If
    End Sub

    ''' <summary>
    ''' Validates the operator picked in CboOperator, then queries SecurityMast for that operator
    ''' and binds the result to DataProduct. The operator code is the number after the backtick; Val
    ''' of a missing or non-numeric code gives 0, and the method stops here.
    ''' </summary>
    Private Sub GenerateView()
        If Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))) = 0 Then
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If
        ' Confirms the operator code exists in Operator before any security rows are loaded.
        MainForm.StrSql = New SqlCommand("select * from Operator where Oper_code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1))), conset.MainCon)
        ' A non-zero State means the shared connection is not Closed, so it is closed first to let
        ' Open succeed.
        If MainForm.StrSql.Connection.State Then MainForm.StrSql.Connection.Close()
        MainForm.StrSql.Connection.Open()
        MainForm.StrSql.ExecuteNonQuery()
        MainForm.RSS = MainForm.StrSql.ExecuteReader
        If MainForm.RSS.Read = False Then
            MainForm.RSS.Close()
            MsgBox("Operator Name Invalid")
            CboOperator.Focus()
            Exit Sub
        End If
        MainForm.RSS.Close()
        Dim SqlCon As SqlConnection
        sqlcon = New SqlConnection
        sqlcon.ConnectionString = conset.MainStr
        sqlcon.Open()
        EntMode = 3
        Dim ControlCodes As String = ""
        Dim CodeValues As New List(Of String)
        With Cbo3

            .Visible = True
            ' Starting at 1 leaves out the ALL row. Each remaining row is checked, and its tag
            ' after the backtick becomes parameter @Code0, @Code1 and so on, with the name
            ' appended to ControlCodes followed by a comma.
            For i As Integer = 1 To .Items.Count - 1
                .Items(i).Checked = True
                If .Items(i).Checked = True Then
                    If Trim(Mid(Trim(.Items(i).Text), 1, 10)) <> "ALL" Then
                        CodeValues.Add(Trim(Trim(Mid(.Items(i).Text, InStr(Trim(.Items(i).Text), "`") + 1))))
                        ControlCodes = ControlCodes & "@Code" & (CodeValues.Count - 1) & ","
                    End If
                End If
            Next i
        End With
        Dim strsql As String
        ' The base query returns every SK control for the operator, tagged Sno 9999 so these rows
        ' sort after the selected ones.
        strsql = "select isnull(MainMenuName,'') MainMenuName,isnull(SubMenuName,'') SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,*,9999 Sno,isnull(menuid,99999999) MenuIDs from SecurityMast where controlcode like 'SK%' and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1)))
        If Trim(ControlCodes) = "" Then
            GoTo Bottom
        ElseIf Trim(ControlCodes) = "0" Then
            GoTo bottom
        ElseIf Mid(Trim(ControlCodes), Len(Trim(ControlCodes)), 1) = "," Then
            ControlCodes = Mid(RTrim(ControlCodes), 1, Len(RTrim(ControlCodes)) - 1)
            strsql = strsql & " union all select isnull(MainMenuName,'') MainMenuName,isnull(SubMenuName,'') SubMenuName,MenuName,FrDate,ToDate,Visible,Access,Active,AddCnt,EditCnt,DeleteCnt,ViewCnt,*,1 Sno,isnull(menuid,99999999) MenuIds from SecurityMast where controlcode" & " in(" & ControlCodes & ")" & " and Oper_Code=" & Val(Trim(Mid(CboOperator.Text, InStr(Trim(CboOperator.Text), "`") + 1)))
        Else
            GoTo Bottom
        End If
Bottom:
        ' Ordering by Sno, then by menu id (a missing id counts as 99999999), then by menu names
        ' puts the selected menus above the rest.
        strsql = strsql & " Order by sno,Menuids,isnull(MainMenuName,''),isnull(SubMenuName,'') "

        Dim sdap As New SqlDataAdapter(strsql, sqlcon)
        ' Values are bound by the same index used to build the names, so @CodeN receives
        ' CodeValues(N).
        For CodeNo As Integer = 0 To CodeValues.Count - 1
            sdap.SelectCommand.Parameters.AddWithValue("@Code" & CodeNo, CodeValues(CodeNo))
        Next
        Dim dset As New DataSet
        ' The table name carries conset.Node_Id, and DataSource reads it back under that same
        ' name.
        sdap.Fill(dset, "SKSecurityV" & conset.Node_Id)
        sqlcon.Close()
        With DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft
            .BackColor = Color.Yellow
            .ForeColor = Color.Red
            .Font = New Font(.Font.FontFamily, 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With DataProduct
            .DataSource = Nothing
            .DataSource = dset.Tables("SKSecurityV" & conset.Node_Id)
            .Refresh()
            ' Indexes 0 to 11 are the twelve named columns at the front of the select. Columns 3
            ' and 4 are FrDate and ToDate and are hidden, and everything from 12 on (the *
            ' columns, Sno and MenuIDs) is hidden too.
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
            For No As Integer = 12 To .ColumnCount - 1
                .Columns(No).Visible = False
            Next
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Adds each visible child of a top-level menu to Cbo2; a child that has its own items also
    ''' sends them to Cbo3 through ScanSubMenuItems1. ScanMenu ends True after a full pass, while
    ''' any runtime error jumps to ErrExit, which stores the message in ErrDesc and leaves ScanMenu
    ''' False.
    ''' </summary>
    Private Sub ScanSubItems1(ByVal menuItem As System.Windows.Forms.MenuItem)
        Static LoopVal As Integer
        On Error GoTo ErrExit
        Dim SubmenuItemCol As System.Windows.Forms.MenuItem
        LoopVal = LoopVal + 1
        For Each SubmenuItemCol In menuItem.MenuItems
            If SubmenuItemCol.Visible = True Then
                Cbo2.Items.Add(SubmenuItemCol.Text & "`" & SubmenuItemCol.Tag)
                If SubmenuItemCol.IsParent Then
                    StrSubMenuText = SubmenuItemCol.Text
                    ScanMenu = False
                    ScanSubMenuItems1(SubmenuItemCol)
                    ' A failed nested scan leaves ScanMenu False with ErrDesc set. Leaving at once
                    ' keeps that state for the caller instead of letting the end of this method
                    ' set ScanMenu True.
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then Exit Sub
                    ScanMenu = False
                End If
                StrSubMenuText = ""
            End If
        Next
        LoopVal = LoopVal - 1
        ScanMenu = True
        Exit Sub
ErrExit:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Lists in Cbo3 the children of a top-level menu whose tag matches the code in Cbo2, or every
    ''' visible child when Cbo2 is blank. For a matching child with items, it also lists that
    ''' child's descendants through ScanSubItems3.
    ''' </summary>
    Private Sub ScanSubItems2(ByVal menuItem As System.Windows.Forms.MenuItem)
        Static LoopVal As Integer
        On Error GoTo ErrExit
        Dim SubmenuItemCol As System.Windows.Forms.MenuItem
        LoopVal = LoopVal + 1
        For Each SubmenuItemCol In menuItem.MenuItems
            If SubmenuItemCol.Visible = True Then
                If UCase(Mid(Trim(Cbo2.Text), InStr(Trim(Cbo2.Text), "`") + 1)) = UCase(Trim(CStr(SubmenuItemCol.Tag))) Or Trim(Cbo2.Text) = "" Then
                    Cbo3.Items.Add("" & SubmenuItemCol.Text & "`" & SubmenuItemCol.Tag)
                    If SubmenuItemCol.IsParent Then
                        StrSubMenuText = SubmenuItemCol.Text
                        ScanMenu = False
                        ScanSubItems3(SubmenuItemCol)
                        If ScanMenu = False And Trim(ErrDesc) <> "" Then Exit Sub
                        ScanMenu = False
                    End If
                    StrSubMenuText = ""
                End If
            End If
        Next
        LoopVal = LoopVal - 1
        ScanMenu = True
        Exit Sub
ErrExit:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Adds every visible child of the chosen submenu to Cbo3 and goes one level further through
    ''' ScanSubMenuItems1 for children that have items. Error handling matches ScanSubItems1.
    ''' </summary>
    Private Sub ScanSubItems3(ByVal menuItem As System.Windows.Forms.MenuItem)
        Static LoopVal As Integer
        On Error GoTo ErrExit
        Dim SubmenuItemCol As System.Windows.Forms.MenuItem
        LoopVal = LoopVal + 1
        For Each SubmenuItemCol In menuItem.MenuItems
            If SubmenuItemCol.Visible = True Then
                Cbo3.Items.Add("" & SubmenuItemCol.Text & "`" & SubmenuItemCol.Tag)
                If SubmenuItemCol.IsParent Then
                    StrSubMenuText = SubmenuItemCol.Text
                    ScanMenu = False
                    ScanSubMenuItems1(SubmenuItemCol)
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then Exit Sub
                    ScanMenu = False
                End If
                StrSubMenuText = ""
            End If
        Next
        LoopVal = LoopVal - 1
        ScanMenu = True
        Exit Sub
ErrExit:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    ''' <summary>
    ''' Adds visible children to Cbo3 and hands parents on to ScanSubMenuItems. Unlike the other
    ''' scans, it does not check ScanMenu after the nested call.
    ''' </summary>
    Private Sub ScanSubMenuItems1(ByVal menuItem As System.Windows.Forms.MenuItem)
        Static LoopVal As Integer
        On Error GoTo ErrExit
        Dim SubmenuItemCol As System.Windows.Forms.MenuItem
        LoopVal = LoopVal + 1
        For Each SubmenuItemCol In menuItem.MenuItems
            If SubmenuItemCol.Visible = True Then
                Cbo3.Items.Add("" & SubmenuItemCol.Text & "`" & SubmenuItemCol.Tag)
                If SubmenuItemCol.IsParent Then ScanSubMenuItems(SubmenuItemCol)
            End If
        Next
        LoopVal = LoopVal - 1
        ScanMenu = True
        Exit Sub
ErrExit:
        ErrDesc = Err.Description
        ScanMenu = False
    End Sub

    Private Sub Cbo2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo2.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Rebuilds Cbo3 from scratch for the current Cbo1 and Cbo2 selections without loading the
    ''' grid; only Enter in Cbo2 runs GenerateView.
    ''' </summary>
    Private Sub Cbo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo2.SelectedIndexChanged
        Dim MenuItemCol As System.Windows.Forms.MenuItem
        With Cbo3
            .Items.Clear()
            .Clear()
            .Columns.Add("ALL", 500, HorizontalAlignment.Left)
            .Items.Add(LSet("ALL", 100) & "`" & "X")
        End With
        For Each MenuItemCol In MainForm.SKMainMenu.MenuItems
            If MenuItemCol.Visible = True Then
                StrMnuName = CStr(MenuItemCol.Tag)
                StrMnuText = MenuItemCol.Text
                If (UCase(Mid(Trim(Cbo1.Text), InStr(Trim(Cbo1.Text), "`") + 1)) = UCase(Trim(StrMnuName))) Or Trim(Cbo1.Text) = "" Then
                    Cbo3.Items.Add(MenuItemCol.Text & "`" & MenuItemCol.Tag)
                    StrSubMenuText = ""
                    ScanMenu = False
                    ErrDesc = ""
                    ScanSubItems2(MenuItemCol)
                    If ScanMenu = False And Trim(ErrDesc) <> "" Then
                        Err.Description = ErrDesc
                    End If
                End If
            End If
        Next
        If Trim(Err.Description) <> "" Then
            MsgBox(Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Stops the program once MainForm's from-date is later than its to-date. The timer is disabled
    ''' before the message box, so further ticks cannot raise the message again while it is open;
    ''' End then closes the application.
    ''' </summary>
    Private Sub SkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False
            MsgBox("License Expired")
            End
        End If
    End Sub
End Class
