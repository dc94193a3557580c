' Main window of the accounts program. At load it reads a company code and a financial-year range
' from text files beside the executable. It stops unless the code is one of two accepted values
' and the SKID environment variable yields a four-character node id. Most menu handlers follow one
' order: register the target form in ViewMaster for this node on first open, call VISIBLES to
' refresh the server date, check the licence end date and minimise other windows, then show or
' restore the target form. Timer1 and VISIBLES share ServerDate and the date pickers to count
' licence days, and every close request is cancelled, so the process ends through End statements.
Imports System.Data.SqlClient

Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public rep As Short
    Public Cmd1 As New System.Data.SqlClient.SqlCommandBuilder
    Public Ada1 As New System.Data.SqlClient.SqlDataAdapter
    Public rs As New DataTable
    Public Row As DataRow
    Public StrSql, StrSqlT As SqlCommand
    Public RSS As SqlDataReader
    Public sktran As Short
    Public skcus As String
    Public skcuscode As Double
    Dim dria As String
    Dim drib As Integer
    Dim dric As Integer
    Public addr As Short
    Dim pass As String
    Dim StrMnuNameO As String
    Dim MenuShow As Boolean


    ''' <summary>
    ''' Runs each time the window becomes active and returns keyboard focus to the DataProduct grid
    ''' of views.
    ''' </summary>
    Private Sub mainform_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim myFont As New Font("Arial", 14)
        DataProduct.Focus()

    End Sub

    Private Sub mainform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Myfile As Object
        Dim Coll As Object
        SKCurDir = CurDir()
        ' Only the first line of jewellers.txt is used. Mid(...,13) drops its first 12 characters,
        ' so a line "XXXXXXXXXXXXABC" gives the code "ABC". Later lines are read and ignored.
        FileOpen(1, SKCurDir & "\jewellers.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Default, Len(1))
        Coll = 0
        Do While Not EOF(1)
            Coll = Coll + 1
            Myfile = LineInput(1)
            If Coll = 1 Then compcode = Mid(Trim(Myfile), 13)
        Loop
        FileClose(1)
        ' The code is compared trimmed and upper-cased, so case and surrounding spaces in the file
        ' do not matter. Any other value shows a message, and End stops the process before the
        ' rest of the form loads.
        If UCase(Trim(compcode)) = "LANVALIO58" Then
            DtpToDate.Value = CDate("31/Mar/2022")
        ElseIf UCase(Trim(compcode)) = "LANVALIO94" Then
            DtpToDate.Value = CDate("31/Mar/2022")
        Else
            MsgBox("License Agreement Not Set")
            End
        End If

        TimeCaption = "13/Oct/2021      06:10:13 PM"
        ' SKID must be at least 4 characters after trimming, otherwise the program ends here.
        If Len(Trim(Environ("SKID"))) < 4 Then MsgBox("Please Update SKID", MsgBoxStyle.Information, "Support") : End
        ' Node_Id is the last four characters of SKID: "TILL0042" has length 8, so Mid starts at
        ' position 5 and gives "0042". This id keys the ViewMaster rows and OperatorLog entries
        ' written by the handlers below.
        Node_Id = Mid(Trim(Environ("SKID")), Len(Trim(Environ("SKID"))) - 3)
        If Len(Trim(Node_Id)) < 4 Then MsgBox("Please Update SKID", MsgBoxStyle.Information, "Support") : End
        Me.Text = "LantaLor Accounts                                       " & TRANDB & "  Release   " & TimeCaption & "   [" & DefaultBranchName & "]"
        Me.Text = " NORTHWIND SOFTWARE SERVICES 0000000000 (" & TRANDB & " - " & server & ")    Release   " & TimeCaption & "   " & UserName & "   [" & DefaultBranchName & "]"
        FileOpen(1, SKCurDir & "\YEAR.TXT", OpenMode.Input)
        Coll = 0
        Do While Not EOF(1)
            Coll = Coll + 1
            Myfile = LineInput(1)
            If Coll = 1 Then FrDate = CDate(Mid(Trim(Myfile), 13))
            If Coll = 2 Then ToDate = CDate(Mid(Trim(Myfile), 13))
            If Coll = 3 Then dirr = Mid(Trim(Myfile), 13)
        Loop
        FileClose(1)
        changeRes(800, 600)
        consett(True)
        MenuVisible(Val(UserCode))
        Picture1.Visible = False
        frmSKSUNMAIN.Show()
        Dim SKDR As SqlDataReader
        ' Looks up the branch for the trimmed, upper-cased company code. If no row comes back,
        ' DefaultBranchName keeps its earlier value, and the window title built next shows that
        ' value.
        SKDR = SKDATA("Select * from Branch where compcode='" & UCase(Trim(compcode)) & "'", MainCon)
        If SKDR.Read Then DefaultBranchName = SKDR("Branch") & ""
        Me.Text = "LantaLor Accounts [" & Trim(UCase(TRANDB)) & "]                                            Release   " & TimeCaption & "   [" & DefaultBranchName & "]"
        Me.Text = " NORTHWIND SOFTWARE SERVICES 0000000000 (" & TRANDB & " - " & server & ")    Release   " & TimeCaption & "   " & lblUserName.Text & "   [" & DefaultBranchName & "]"
        changeRes(800, 600)
    End Sub
    ''' <summary>
    ''' Cancel is set to True whatever the close reason, so the caption button and other close
    ''' requests never close this window. Leaving goes through the menu and link handlers that call
    ''' End.
    ''' </summary>
    Private Sub mainform_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Cancel = True
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' No server date before consett: the picker refuses year 1, and that error, raised inside the start's
        ' message boxes, skipped their End (an unlicensed copy stayed open).
        If ServerDate = Date.MinValue Then Exit Sub
        lblUserCode.Text = Val(UserCode)
        lblUserName.Text = UserName
        lblUserName.Text = UserName
        lblUserName.Refresh()
        ' Lays out the status labels from left to right starting at the user name. With
        ' lblUserName at Left 10 and Width 100, lblDateTime starts at 160, and lbllicense starts
        ' 150 pixels past the sum of both label widths plus 10.
        lblDateTime.Left = lblUserName.Width + lblUserName.Left + 50
        lblDateTime.Text = Format(Now.Date, "dd/MMM/yyyy") & "     " & DateTime.Now.ToLongTimeString
        lbllicense.Top = lblDateTime.Top
        lbllicense.Left = lblDateTime.Width + lblUserName.Width + lblUserName.Left + 150
        ' DtpFrDate is reloaded from ServerDate on every tick, so days left are counted from the
        ' server's day and not the local clock. An end date 10 days ahead shows "Renewal   10
        ' Days Left".
        DtpFrDate.Value = Format(ServerDate, "dd/MMM/yyyy")
        LicenseValidDays = DateDiff(DateInterval.Day, DtpFrDate.Value, DtpToDate.Value)
        lbllicense.Text = "Renewal   " & LicenseValidDays & "   Days Left"
        lbllicense.Refresh()
        lblUserCode.Refresh()
        lblDateTime.Refresh()
        ' The comparison is strict, so the program still runs on the end date itself (0 days left)
        ' and stops with End from the following day.
        If DtpFrDate.Value > DtpToDate.Value Then MsgBox("License Expired") : End
    End Sub

    ''' <summary>
    ''' Fills the DataProduct grid with the forms this node has registered in ViewMaster through the
    ''' menu handlers. It does nothing while MainStr is empty.
    ''' </summary>
    Sub ViewSet()
        If Trim(MainStr) = "" Then Exit Sub
        WindowState = FormWindowState.Maximized
        ' This local MainCon hides the shared one inside the method. It is disposed right after
        ' Fill, which leaves the grid bound to a disconnected DataSet.
        Dim MainCon As New System.Data.SqlClient.SqlConnection
        MainCon.ConnectionString = MainStr
        MainCon.Open()
        Dim adap As SqlDataAdapter
        Dim ds As DataSet
        ' DISTINCT with the Node_Id parameter gives one row per view for this node. The column
        ' order Name, ViewName, ViewCode is what the Columns(0), (1) and (2) indexes below depend
        ' on.
        adap = New SqlDataAdapter("Select distinct ViewName1 Name,ViewName,ViewCode From ViewMaster where Node_Id=@NodeId order by ViewName1", MainCon)
        adap.SelectCommand.Parameters.AddWithValue("@NodeId", Trim(Node_Id))
        ds = New DataSet
        ' The table name includes the node id, and the same name is used when binding to the grid
        ' below.
        adap.Fill(ds, "SKViewMaster" & Node_Id)
        MainCon.Dispose()

        With Me.DataProduct.ColumnHeadersDefaultCellStyle
            .Alignment = DataGridViewContentAlignment.TopLeft
            .BackColor = ColorTranslator.FromOle(&H80FF80)
            .ForeColor = Color.Blue
            .Font = New Font(CType(.Font.FontFamily, FontFamily), 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
        End With
        With Me.DataProduct.DefaultCellStyle
            .Font = New Font(CType(.Font.FontFamily, FontFamily), 10, .Font.Style Or FontStyle.Bold, GraphicsUnit.Point)
            .BackColor = Color.Bisque
        End With
        With DataProduct
            .RowsDefaultCellStyle.BackColor = Color.PowderBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            .DataSource = Nothing
            .DataSource = ds.Tables("SKViewMaster" & Node_Id)
            .Refresh()
            .Top = 150
            .Height = 550
            .Columns(0).Width = 325
            ' Hiding ViewName and ViewCode leaves only the display name visible (Mono refuses a zero width).
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            ' Scrolls so the last row is in view. The RowCount guard matters because an empty grid
            ' would give index -1, which the grid rejects as out of range.
            If .RowCount > 0 Then .FirstDisplayedScrollingRowIndex = .RowCount - 1
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Called by the menu handlers before a form is shown or restored. It refreshes ServerDate from
    ''' the database, repeats the licence test, maximises this window and minimises the rest.
    ''' </summary>
    Sub VISIBLES()
        Dim SKDR As SqlDataReader
        Dim Frm As Form
        ' getdate() comes from the database server. If no row returns, a message shows and
        ' ServerDate keeps its previous value; a NULL value is skipped the same way.
        SKDR = SKDATA("select getdate() CurDate from Code with (nolock)", MainCon)
        If SKDR.Read = False Then
            MsgBox("Connection Faliure")
        Else
            ' Formatting to dd/MMM/yyyy and converting back drops the time, so any moment of a day
            ' becomes midnight of that day. This keeps DateDiff counting whole days.
            If SKDR("CurDate") IsNot System.DBNull.Value Then ServerDate = CDate(Format(SKDR("CurDate"), "dd/MMM/yyyy"))
        End If
        DtpServerDate.Value = Format(ServerDate, "dd/MMM/yyyy")
        DtpFrDate.Value = Format(ServerDate, "dd/MMM/yyyy")
        LicenseValidDays = DateDiff(DateInterval.Day, DtpFrDate.Value, DtpToDate.Value)
        ' Same strict licence test as Timer1, run on each menu action so an expiry is also caught
        ' when a form is opened.
        If DtpFrDate.Value > DtpToDate.Value Then MsgBox("License Expired") : End
        WindowState = FormWindowState.Maximized
        ' Every open form whose trimmed Tag is not "mainform" is minimised. Callers set their
        ' target form back to Normal afterwards, which is why VISIBLES must come before that line
        ' in each handler.
        For Each Frm In Application.OpenForms
            If Trim(Frm.Tag) <> "mainform" Then Frm.WindowState = FormWindowState.Minimized
        Next Frm
    End Sub

    Private Sub MnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExit.Click
        ' The logout row stores the user name with quotes doubled, INOUT 'O', and the time as
        ' Hour:Minute:Second with no padding, so 09:05:03 is stored as "9:5:3". Exit continues
        ' only if both this insert and clearing Lok on Operator succeed; otherwise a message shows
        ' and the program stays open.
        If SKCREATE("Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks) values ('" & Replace(Trim(lblUserName.Text), "'", "''") & "'," & Val(lblUserCode.Text) & ",'" & Format(ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(Node_Id) & "','O','LOGOUT')", MainCon) = True Then
            If SKCREATE("Update Operator set Lok='' where Oper_Code=" & Val(lblUserCode.Text), MainCon) = False Then MsgBox("LogOut Failure Kindly Retry") : Exit Sub

        Else
            MsgBox("LogOut Failure Kindly Retry")
            Exit Sub
        End If

        ' Opening operator.txt for Output and closing it at once leaves the file empty.
        FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
        FileClose(1)
        strwidth = 0
        strheight = 0
        ' DispSet holds "width*height". For "1024*768", InStr finds the star at 5, so width is
        ' Mid(1,4) = "1024" and height is Mid(6) = "768".
        If Trim(DispSet) <> "" Then
            strwidth = Val(Mid(Trim(DispSet), 1, InStr(Trim(DispSet), "*") - 1))
            strheight = Val(Mid(Trim(DispSet), InStr(Trim(DispSet), "*") + 1))
        End If
        ' The screen size is changed only when both parts are non-zero. End then terminates the
        ' process, which is how the program closes, since FormClosing cancels every close.
        If Val(strwidth) <> 0 And Val(strheight) <> 0 Then changeRes(strwidth, strheight)
        End
    End Sub

    Private Sub MnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuClear.Click
        BootYN = False
        ' On Error Resume Next lets FileClose run on file numbers 1, 111, 2 and 22 whether or not
        ' they are open.
        On Error Resume Next
        FileClose(1)
        FileClose(111)
        FileClose(2)
        FileClose(22)
        ' The Yes/No prompt defaults to No through DefaultButton2, so pressing Enter does not call
        ' consett(False).
        If MsgBox("Are Confirm Clear", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Support") = MsgBoxResult.Yes Then consett(False)
    End Sub

    Private Sub MnuLogin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuLogin.Click
        BootYN = False
        ' An operator with a non-zero code is logged out the same way as on exit; with code 0 the
        ' logout is skipped.
        If Val(lblUserCode.Text) <> 0 Then
            If SKCREATE("Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks) values ('" & Replace(Trim(lblUserName.Text), "'", "''") & "'," & Val(lblUserCode.Text) & ",'" & Format(ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(Node_Id) & "','O','LOGOUT')", MainCon) = True Then
                If SKCREATE("Update Operator set Lok='' where Oper_Code=" & Val(lblUserCode.Text), MainCon) = False Then MsgBox("LogOut Failure Kindly Retry") : Exit Sub

            Else
                MsgBox("LogOut Failure Kindly Retry")
                Exit Sub
            End If
        End If
        ' OBVARIO.EXE is started minimised, and End stops this process right after.
        Shell(SKCurDir & "\OBVARIO.EXE", AppWinStyle.MinimizedFocus)
        End
        lblUserCode.Text = 0
        lblUserName.Text = ""
        UserCode = 0
        UserName = ""
        Picture1.Visible = False
        VISIBLES()
        frmSKSUNMAIN.Close()
        frmSKSUNMAIN.Show()
        frmSKSUNMAIN.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Year selection adds no ViewMaster row. VISIBLES first minimises the other windows, then
    ''' frmSKSUNMAIN is restored and cmdyear is called on it.
    ''' </summary>
    Private Sub MnuYearSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuYearSelect.Click
        Picture1.Visible = False
        VISIBLES()
        frmSKSUNMAIN.WindowState = FormWindowState.Normal
        frmSKSUNMAIN.cmdyear()
    End Sub

    Private Sub MnuDataBaseUtility_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDataBaseUtility.Click
        ' The open flag is False only before the first open. Only then are FormCode and ViewCode
        ' incremented and the form registered in ViewMaster.
        If VFrmDataBaseUtilities = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            ' Deleting this node's row for the menu Tag before inserting keeps at most one
            ' ViewMaster row per node and Tag. The new row's ViewCode column gets FormCode after
            ' the increment: FormCode 4 becomes 5 and the row stores 5. ViewName1 stores the menu
            ' caption that ViewSet's grid shows.
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuDataBaseUtility.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuDataBaseUtility.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuDataBaseUtility.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        ' Show runs only while the flag is False. Once the flag is True, later clicks skip Show
        ' and registration and only restore the window to Normal.
        If VFrmDataBaseUtilities = False Then FrmDataBaseUtilities.Show()
        VFrmDataBaseUtilities = True
        FrmDataBaseUtilities.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Increments the counters on first open but writes no ViewMaster row, so the security form
    ''' does not appear in ViewSet's list. It is Public, so other code can call it directly.
    ''' </summary>
    Public Sub MnuSecurityMaster_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSecurityMaster.Click
        If VFrmSecurity = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmSecurity = False Then FrmSecurity.Show()
        VFrmSecurity = True
        FrmSecurity.WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' Parameter control follows the same register, VISIBLES, show-once, restore order, keyed by
    ''' MnuParamControl's Tag and caption.
    ''' </summary>
    Private Sub MnuParamControl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuParamControl.Click
        If VFrmParamControl = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuParamControl.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuParamControl.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuParamControl.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmParamControl = False Then FrmParamControl.Show()
        VFrmParamControl = True
        FrmParamControl.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Same logout, file-clearing and End sequence as MnuExit. Here it runs without checking
    ''' lblUserCode, so a code of 0 is also written to OperatorLog.
    ''' </summary>
    Private Sub MnuExits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExits.Click

        If SKCREATE("Insert into OperatorLog (OperName,Oper_Code,ServerDate,UpDated,UpTime,Node_ID,INOUT,Remarks) values ('" & Replace(Trim(lblUserName.Text), "'", "''") & "'," & Val(lblUserCode.Text) & ",'" & Format(ServerDate, "dd/MMM/yyyy") & "','" & Now.ToString("dd/MMM/yyyy") & "','" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "','" & Trim(Node_Id) & "','O','LOGOUT')", MainCon) = True Then
            If SKCREATE("Update Operator set Lok='' where Oper_Code=" & Val(lblUserCode.Text), MainCon) = False Then MsgBox("LogOut Failure Kindly Retry") : Exit Sub

        Else
            MsgBox("LogOut Failure Kindly Retry")
            Exit Sub
        End If
        FileOpen(1, SKCurDir & "\operator.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
        FileClose(1)
        strwidth = 0
        strheight = 0
        If Trim(DispSet) <> "" Then
            strwidth = Val(Mid(Trim(DispSet), 1, InStr(Trim(DispSet), "*") - 1))
            strheight = Val(Mid(Trim(DispSet), InStr(Trim(DispSet), "*") + 1))
        End If
        If Val(strwidth) <> 0 And Val(strheight) <> 0 Then changeRes(strwidth, strheight)
        End
    End Sub

    ''' <summary>
    ''' Operator maintenance. VfrmOperator guards both the ViewMaster registration and the single
    ''' Show of frmOperator.
    ''' </summary>
    Private Sub MnuOperator_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOperator.Click
        If VfrmOperator = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuOperator.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuOperator.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuOperator.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VfrmOperator = False Then frmOperator.Show()
        VfrmOperator = True
        frmOperator.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Department master, registered under MnuDepartment's Tag. Restoring to Normal comes after
    ''' VISIBLES so the form is not left minimised.
    ''' </summary>
    Private Sub MnuDepartment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDepartment.Click
        If VFrmDepartMent = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuDepartment.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuDepartment.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuDepartment.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmDepartMent = False Then FrmDepartMent.Show()
        VFrmDepartMent = True
        FrmDepartMent.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Designation master, opened once per session through VFrmDesignation and restored on later
    ''' clicks.
    ''' </summary>
    Private Sub MnuDesignation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuDesignation.Click
        If VFrmDesignation = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuDesignation.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuDesignation.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuDesignation.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmDesignation = False Then FrmDesignation.Show()
        VFrmDesignation = True
        FrmDesignation.WindowState = FormWindowState.Normal
    End Sub


    ''' <summary>
    ''' Year-end form, registered in ViewMaster under MnuYearEnd's Tag on first open only.
    ''' </summary>
    Private Sub MnuYearEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuYearEnd.Click
        If VfrmYearEnd = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuYearEnd.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuYearEnd.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuYearEnd.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VfrmYearEnd = False Then frmYearEnd.Show()
        VfrmYearEnd = True
        frmYearEnd.WindowState = FormWindowState.Normal
    End Sub

    Private Sub MnuJobCardEntry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardEntry.Click
        If VFrmJobCardEntry = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardEntry.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardEntry.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardEntry.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        ' The second accepted company code opens FrmJobCardEntryS instead of FrmJobCardEntry. Both
        ' variants share VFrmJobCardEntry, so whichever opened first decides whether Show is
        ' skipped.
        If UCase(Trim(compcode)) = "LANVALIO94" Then
            If VFrmJobCardEntry = False Then FrmJobCardEntryS.Show()
            VFrmJobCardEntry = True
            FrmJobCardEntryS.WindowState = FormWindowState.Normal
        Else
            If VFrmJobCardEntry = False Then FrmJobCardEntry.Show()
            VFrmJobCardEntry = True
            FrmJobCardEntry.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Cash counter form. Its ViewMaster row uses the caption of MnuCashCounter as the display
    ''' name.
    ''' </summary>
    Private Sub MnuCashCounter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCashCounter.Click
        If VfrmCashCounter = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuCashCounter.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuCashCounter.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuCashCounter.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VfrmCashCounter = False Then frmCashCounter.Show()
        VfrmCashCounter = True
        frmCashCounter.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Head creation opens FrmAcHeadMaster, with VCustomerform as its open flag.
    ''' </summary>
    Private Sub MnuHeadCreation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHeadCreation.Click
        If VCustomerform = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuHeadCreation.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuHeadCreation.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuHeadCreation.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VCustomerform = False Then FrmAcHeadMaster.Show()
        VCustomerform = True
        FrmAcHeadMaster.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Job-card ready entry, registered and shown once, then restored on repeat clicks.
    ''' </summary>
    Private Sub MnuJobCardReady_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardReady.Click
        If VFrmJobCardReady = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardReady.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardReady.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardReady.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardReady = False Then FrmJobCardReady.Show()
        VFrmJobCardReady = True
        FrmJobCardReady.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Job-card delivery entry, following the same show-once pattern keyed by VFrmJobCardDelivery.
    ''' </summary>
    Private Sub MnuJobCardDelivery_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardDelivery.Click
        If VFrmJobCardDelivery = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardDelivery.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardDelivery.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardDelivery.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardDelivery = False Then FrmJobCardDelivery.Show()
        VFrmJobCardDelivery = True
        FrmJobCardDelivery.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Pending job-card report, registered under MnuJobCardPending's Tag.
    ''' </summary>
    Private Sub MnuJobCardPending_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardPending.Click
        If VFrmJobCardPendingReport = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardPending.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardPending.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardPending.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardPendingReport = False Then FrmJobCardPendingReport.Show()
        VFrmJobCardPendingReport = True
        FrmJobCardPendingReport.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Ready job-card report. Its menu item is MnuJobCardReadys, separate from the ready entry
    ''' handler above.
    ''' </summary>
    Private Sub MnuJobCardReadys_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardReadys.Click
        If VFrmJobCardReadyReport = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardReadys.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardReadys.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardReadys.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardReadyReport = False Then FrmJobCardReadyReport.Show()
        VFrmJobCardReadyReport = True
        FrmJobCardReadyReport.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Delivered job-card report, registered under MnuJobCardDelivered's Tag.
    ''' </summary>
    Private Sub MnuJobCardDelivered_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardDelivered.Click
        If VFrmJobCardDeliveredReport = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardDelivered.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardDelivered.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardDelivered.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardDeliveredReport = False Then FrmJobCardDeliveredReport.Show()
        VFrmJobCardDeliveredReport = True
        FrmJobCardDeliveredReport.WindowState = FormWindowState.Normal
    End Sub

    Private Sub MnuJobCardStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardStatus.Click
        If VFrmJobCardStatus = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardStatus.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardStatus.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardStatus.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        ' As with job-card entry, the second accepted company code picks FrmJobCardStatusS, and
        ' both variants share one open flag.
        If UCase(Trim(compcode)) = "LANVALIO94" Then
            If VFrmJobCardStatus = False Then FrmJobCardStatusS.Show()
            VFrmJobCardStatus = True
            FrmJobCardStatusS.WindowState = FormWindowState.Normal
        Else
            If VFrmJobCardStatus = False Then FrmJobCardStatus.Show()
            VFrmJobCardStatus = True
            FrmJobCardStatus.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Job-card return entry, opened once through VFrmJobCardReturnEntry.
    ''' </summary>
    Private Sub MnuJobCardReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardReturn.Click
        If VFrmJobCardReturnEntry = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardReturn.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardReturn.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardReturn.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardReturnEntry = False Then FrmJobCardReturnEntry.Show()
        VFrmJobCardReturnEntry = True
        FrmJobCardReturnEntry.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Job-card return report, registered in ViewMaster on first open only.
    ''' </summary>
    Private Sub MnuJobCardReturnReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuJobCardReturnReport.Click
        If VFrmJobCardReturnReport = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuJobCardReturnReport.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuJobCardReturnReport.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuJobCardReturnReport.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmJobCardReturnReport = False Then FrmJobCardReturnReport.Show()
        VFrmJobCardReturnReport = True
        FrmJobCardReturnReport.WindowState = FormWindowState.Normal
    End Sub

    Private Sub MnuSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSetup.Click
        ' Dir returns an empty string when the file is absent, so a message shows instead of
        ' letting Shell fail on a missing program.
        If Dir(SKCurDir & "\SKDATASETUP.EXE") <> "" Then
            Shell(SKCurDir & "\SKDATASETUP.EXE", AppWinStyle.NormalFocus)
        Else
            MsgBox(SKCurDir & "\SKDATASETUP.EXE  File Not Found")
        End If
    End Sub

    ''' <summary>
    ''' General SMS form, registered and shown once, then restored on later clicks.
    ''' </summary>
    Private Sub MnuGeneralSms_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuGeneralSms.Click
        If VFrmGeneralSms = False Then
            FormCode = FormCode + 1
            ViewCode = ViewCode + 1
            SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuGeneralSms.Tag & "'", MainCon)
            SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuGeneralSms.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuGeneralSms.Text & "')", MainCon)
        End If
        Picture1.Visible = False
        VISIBLES()
        If VFrmGeneralSms = False Then FrmGeneralSms.Show()
        VFrmGeneralSms = True
        FrmGeneralSms.WindowState = FormWindowState.Normal
    End Sub

    Private Sub MnuRemarks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuRemarks.Click
        ' There is no open flag here, so every click registers again in ViewMaster and increases
        ' FormCode and ViewCode.
        FormCode = FormCode + 1
        ViewCode = ViewCode + 1
        SKCREATE("Delete from ViewMaster where node_Id='" & Trim(Node_Id) & "' and ViewName='" & Me.MnuRemarks.Tag & "'", MainCon)
        SKCREATE("Insert into ViewMaster(ViewName,ViewCode,Node_Id,ViewName1) values ('" & Me.MnuRemarks.Tag & "'," & Val(FormCode) & ",'" & Trim(Node_Id) & "','" & Me.MnuRemarks.Text & "')", MainCon)
        Picture1.Visible = False
        VISIBLES()
        ' frmarea is closed and shown again on each click. Label1 is set after Show, so "REMARKS"
        ' replaces any caption set while the form loads.
        frmarea.Close()
        frmarea.Show()
        frmarea.Label1.Text = "REMARKS"
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Runs SKUPDATE.Exe and waits for it to exit, then restarts OBVARIO.EXE minimised and ends
        ' this process without writing a logout row.
        System.Diagnostics.Process.Start(SKCurDir & "/SKUPDATE.Exe", "").WaitForExit()
        Shell(SKCurDir & "\OBVARIO.EXE", AppWinStyle.MinimizedFocus)
        End
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Same as LinkLabel1, but passes the argument ONLINE to the updater.
        System.Diagnostics.Process.Start(SKCurDir & "/SKUPDATE.Exe", "ONLINE").WaitForExit()
        Shell(SKCurDir & "\OBVARIO.EXE", AppWinStyle.MinimizedFocus)
        End
    End Sub
End Class
