' Maintains the Designation master table through a form with a grid and entry fields, for
' head-office use only. On load it checks the head-office connection, fills the grid with active
' designations and switches to add mode. The user moves by Enter from name to order to the active
' flag to the code, and Enter on the code calls save. EntMode (1 add, 2 edit) is shared by these
' handlers and decides whether save inserts or updates. Picking a grid row with Enter loads it for
' editing and stores its original code in lblPcounterCode, which the update then uses as its key.
Imports System.Data.SqlClient
Imports System.Math
Public Class FrmDesignation

    Dim R, EntMode As Integer
    Dim SkCon As String
    Dim StrColumn, StrInsert As String
    Dim HoCon As Boolean
    Private Sub FrmDesignation_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Width = 1024 : Me.Height = 768 : Me.Left = 0 : Me.Top = 0
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Checks the two dates on MainForm on each tick and ends the whole application once the
    ''' from-date passes the to-date; load enables the timer only after the head-office check
    ''' passes.
    ''' </summary>
    Private Sub SkTimer_Tick(sender As Object, e As EventArgs) Handles SkTimer.Tick
        If MainForm.DtpFrDate.Value > MainForm.DtpToDate.Value Then
            SkTimer.Enabled = False : MsgBox("License Expired") : End
        End If
    End Sub

    ''' <summary>
    ''' Closing hands control back to MainForm and clears the VFrmDesignation flag; CmdExit only
    ''' minimises, so it leaves that flag set.
    ''' </summary>
    Private Sub FrmDesignation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Picture1.Visible = True
        VFrmDesignation = False
        MainForm.ViewSet()
    End Sub

    Private Sub FrmDesignation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 1024 : Me.Height = 768 : Me.Left = 0 : Me.Top = 0
        Me.KeyPreview = True
        HoConChk()
        ' When the head-office connection fails, the form stays open with the timer off and the
        ' grid never filled.
        If HoCon = False Then MsgBox("Head Office Not Set") : Exit Sub
        SkTimer.Enabled = True
        ' Fills the grid first, then resets the fields and enters add mode.
        CmdView_Click(CmdView, SKClick) : CmdAdd_Click(CmdAdd, SKClick)
    End Sub

    Private Sub cmdMain_Click(sender As Object, e As EventArgs) Handles cmdMain.Click

    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub

    ''' <summary>
    ''' Opens a new connection on MainStr for each call and closes it once the fill is done, so the
    ''' grid holds a disconnected table.
    ''' </summary>
    Private Sub CmdView_Click(sender As Object, e As EventArgs) Handles CmdView.Click
        Dim con As New SqlConnection
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        con.ConnectionString = MainStr
        con.Open()

        ' isnull maps a NULL Active to an empty string, so rows with no flag still show and only
        ' rows marked 'N' are hidden.
        da = New SqlDataAdapter("Select * from Designation where  isnull(active,'')<>'N' order by Designation", con)
        ds = New DataSet
        ' The table name carries Node_Id, and the grid binds to that same name.
        da.Fill(ds, "SKDesignation" & Node_Id)
        con.Close()
        With DataProduct
            .Visible = True
            .DataSource = ds.Tables("SKDesignation" & Node_Id)
            .Refresh()
        End With

    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click

    End Sub
    ''' <summary>
    ''' Reached only from Enter on TxtCode; EntMode picks the insert branch (1) or the update branch
    ''' (2).
    ''' </summary>
    Private Sub save()
        Dim con As SqlConnection
        Dim trans As SqlTransaction
        Dim rd As SqlDataReader
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim cb As SqlCommandBuilder
        Dim con1 As SqlConnection
        Dim dt As DataTable
        Dim BrStr As String
        If HeadOffice = False Then MsgBox("NOT ALLOW IN BRANCH") : Exit Sub
        If Val(Me.TxtCode.Text) = 0 Or Trim(Me.TxtDesignation.Text) = "" Then MsgBox("Invalid Input") : Exit Sub
        If EntMode = 1 Then
            SkCon = MsgBox("Do You Want Add Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        End If
        If EntMode = 2 Then SkCon = MsgBox("Do You Want Edit Record", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Lantalor Question?")
        ' The MsgBox result is stored in a String and compared with vbYes, so any answer but Yes
        ' leaves without writing.
        If SkCon <> vbYes Then Exit Sub
        If EntMode = 1 Then
            StrColumn = "Designation,"
            ' The name is trimmed and upper-cased, and each single quote is doubled so it survives
            ' inside the SQL literal.
            StrInsert = "'" & Replace(UCase(Trim(TxtDesignation.Text)), "'", "''") & "',"
            StrColumn = StrColumn & "DesignationCode,"
            StrInsert = StrInsert & Val(TxtCode.Text) & ","
            StrColumn = StrColumn & "DesignationOrder,"
            StrInsert = StrInsert & Val(TxtDesOrder.Text) & ","
            StrColumn = StrColumn & "Active,"
            If chkActive.Checked = False Then
                StrInsert = StrInsert & "'N',"
            Else
                StrInsert = StrInsert & "'Y',"
            End If
            StrColumn = StrColumn & "updated,"
            ' The date is written as text such as 05/Mar/2024, and the time without zero padding,
            ' e.g. 9:5:3 for 09:05:03.
            StrInsert = StrInsert & "'" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "uptime,"
            StrInsert = StrInsert + "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
            StrColumn = StrColumn & "upstaff"
            StrInsert = StrInsert & "'" & Replace(Trim(frmSKSUNMAIN.LBLUSERNAME.Text), "'", "''") & "'"

            ' Any error from here jumps to L2, where a non-empty Err.Description decides rollback
            ' or commit.
            On Error GoTo L2
            con = New SqlConnection(MainStr)
            con.Open()
            cmd = New SqlCommand("Select * from sysobjects", con)
            rd = cmd.ExecuteReader
            ' The reader must be closed before the transaction starts, since the same connection
            ' then runs the insert.
            If rd.IsClosed = False Then rd.Close()
            trans = con.BeginTransaction
            cmd.Transaction = trans
            cmd.CommandText = "insert into Designation(" & StrColumn & ") values (" & StrInsert & ")"
            cmd.ExecuteNonQuery()
' A run with no error also falls through to this label with an empty description, which is what
' makes the commit path run.
L2:
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
                If trans IsNot Nothing Then trans.Rollback()
                If con IsNot Nothing Then con.Close()
                Exit Sub
            Else
                trans.Commit() : con.Close() : MsgBox("Saved", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "LantaLor Message")
                ' After a commit the grid is reloaded and the form goes back to add mode.
                CmdView_Click(CmdView, SKClick) : CmdAdd_Click(CmdAdd, SKClick)
            End If

        End If
        ' The update never changes DesignationCode; it targets the code captured in
        ' lblPcounterCode, so an edited TxtCode has no effect.
        If EntMode = 2 Then 'Edit
            StrColumn = "update Designation set Designation="
            StrColumn = StrColumn & "'" & Replace(UCase(Trim(TxtDesignation.Text)), "'", "''") & "',"
            StrColumn = StrColumn & "DesignationOrder="
            StrColumn = StrColumn & Val(Trim(TxtDesOrder.Text)) & ","
            If chkActive.Checked = False Then
                StrColumn = StrColumn & "Active='N',"
            Else
                StrColumn = StrColumn & "Active='Y',"
            End If
            ' Transfered and each branch column are reset to empty on every edit.
            StrColumn = StrColumn & "Transfered='',"

            cb = New SqlCommandBuilder
            da = New SqlDataAdapter
            dt = New DataTable
            con1 = New SqlConnection
            con1.ConnectionString = MainStr
            con1.Open()
            BrStr = ""
            dt = New DataTable
            da = New SqlDataAdapter("Select * from branch Order by BranchCode", con1)
            cb = New SqlCommandBuilder(da)
            da.Fill(dt)
            con1.Close()
            R = 0
            ' Adds one BRn='' clause per branch with a non-zero BranchCode, e.g. codes 0, 3 and 7
            ' give "BR3='',BR7='',"; an empty branch table adds nothing.
            Do Until R = dt.Rows.Count
                If Val(dt.Rows(R).Item("BranchCode") & "") <> 0 Then BrStr = BrStr & "BR" & Val(dt.Rows(R).Item("BranchCode") & "") & "='',"
                R = R + 1
            Loop
            StrColumn = StrColumn & BrStr
            StrColumn = StrColumn & "updated="
            StrColumn = StrColumn & "'" & Now.ToString("dd/MMM/yyyy") & "',"
            StrColumn = StrColumn & "uptime="
            StrColumn = StrColumn & "'" & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "',"
            StrColumn = StrColumn & "upstaff="
            ' In this branch the user name is upper-cased, unlike in the insert branch.
            StrColumn = StrColumn & "'" & Replace(UCase(Trim(frmSKSUNMAIN.LBLUSERNAME.Text)), "'", "''") & "'"
            On Error GoTo L0
            con = New SqlConnection(MainStr)
            con.Open()
            cmd = New SqlCommand("Select * from sysobjects", con)
            rd = cmd.ExecuteReader
            If rd.IsClosed = False Then rd.Close()
            trans = con.BeginTransaction
            cmd.Transaction = trans
            ' The WHERE clause comes after the user-name clause, which has no trailing comma.
            StrColumn = StrColumn & " where DesignationCode=" & Val(lblPcounterCode.Text)
            cmd.CommandText = StrColumn
            cmd.ExecuteNonQuery()
L0:
1:
            If Trim(Err.Description) <> "" Then
                MsgBox(Err.Description)
                If trans IsNot Nothing Then trans.Rollback()
                If con IsNot Nothing Then con.Close()
                Exit Sub
            Else
                trans.Commit() : con.Close()
                MsgBox("Edit Sucessfully", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "LantaLor Message")
                CmdView_Click(CmdView, SKClick) : CmdAdd_Click(CmdAdd, SKClick)
            End If

        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Clears only the code and the name; TxtDesOrder and lblPcounterCode keep their old values.
    ''' </summary>
    Private Sub CmdAdd_Click(sender As Object, e As EventArgs) Handles CmdAdd.Click
        EntMode = 1 : TxtCode.Text = "" : TxtDesignation.Text = ""
        chkActive.Checked = True : TxtDesignation.Focus()
    End Sub

    Private Sub TxtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCode.KeyDown
        Dim Dr As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' In add mode, an empty or zero code becomes 1 before the lookup.
            If Val(TxtCode.Text) = 0 And EntMode = 1 Then TxtCode.Text = 1
            If Val(TxtCode.Text) <> 0 Then
                Dr = SKDATA("select * from Designation where Designationcode=" & Val(TxtCode.Text), MainCon)
                ' The duplicate prompt appears only in add mode; in edit mode, and for a code not
                ' yet used, Enter goes straight to save.
                If Dr.Read = True And EntMode = 1 Then
                    If MsgBox("This Designation Code Already Exist Are You Auto Generate Designation Code", MsgBoxStyle.YesNo) = vbYes Then
                        Dr = SKDATA("select max(Designationcode) Designationcode from Designation ", MainCon)
                        If Dr.Read = True Then
                            ' Proposes max plus one, e.g. a highest code of 12 gives 13; the user
                            ' must press Enter again, and that repeats the check before saving.
                            TxtCode.Text = Val(Dr.Item("Designationcode") & "") + 1
                        End If
                    Else
                        TxtCode.Focus()
                    End If
                Else
                    save()
                End If
            Else
                MsgBox("Invalid DesignationCode") : TxtCode.Focus()
            End If

        End If
    End Sub

    Private Sub TxtDesignation_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDesignation.KeyDown
        Dim Dr As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            If Trim(Me.TxtDesignation.Text) <> "" Then
                ' The lookup compares the trimmed text as typed, but save stores it upper-cased,
                ' so whether case differences match depends on the column's collation.
                Dr = SKDATA("select * from Designation where Designation='" & Replace(Trim(Me.TxtDesignation.Text), "'", "''") & "' ", MainCon)
                If Dr.Read = True And EntMode = 1 Then
                    MsgBox("This Designation Already Exist") : TxtDesignation.Focus()
                Else
                    TxtDesOrder.Focus()
                End If
            Else
                MsgBox("Invalid Designation") : TxtDesignation.Focus()
            End If
        End If
    End Sub

    Private Sub TxtDesignation_TextChanged(sender As Object, e As EventArgs) Handles TxtDesignation.TextChanged

    End Sub

    Private Sub DataProduct_KeyDown(sender As Object, e As KeyEventArgs) Handles DataProduct.KeyDown
        Dim Dr As SqlDataReader
        Dim irow As Integer
        ' Escape returns to add mode without clearing the fields just loaded.
        If e.KeyCode = Keys.Escape Then
            EntMode = 1
        ElseIf e.KeyCode = Keys.Enter Then
            With DataProduct
                irow = .CurrentRow.Index
                ' Columns 1 and 2 are read by position, so the grid's column order from Select *
                ' must keep the name second and the code third.
                TxtDesignation.Text = Trim(.Item(1, irow).Value)
                TxtCode.Text = Trim(.Item(2, irow).Value)
                TxtDesOrder.Text = Val(Trim(.Item("DesignationOrder", irow).Value & ""))
                If UCase(Trim(.Item("Active", irow).Value & "")) = "N" Then chkActive.Checked = False Else chkActive.Checked = True
                ' Keeps the original code as the update key, separate from any later change to
                ' TxtCode.
                lblPcounterCode.Text = Val(TxtCode.Text)
            End With
            EntMode = 2 : TxtDesignation.Focus()
        End If
    End Sub

    Private Sub chkActive_KeyDown(sender As Object, e As KeyEventArgs) Handles chkActive.KeyDown
        If e.KeyCode = Keys.Enter Then TxtCode.Focus()
    End Sub

    Private Sub TxtDesOrder_Enter(sender As Object, e As EventArgs) Handles TxtDesOrder.Enter

    End Sub

    Private Sub TxtDesOrder_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDesOrder.KeyDown
        Dim Dr As SqlDataReader
        If e.KeyCode = Keys.Enter Then
            ' Works like the code field: in add mode a zero order becomes 1, and an existing order
            ' can be replaced by max plus one.
            If Val(Me.TxtDesOrder.Text) = 0 And EntMode = 1 Then TxtDesOrder.Text = 1
            If Val(Me.TxtDesOrder.Text) <> 0 Then
                Dr = SKDATA("select * from Designation where DesignationOrder=" & Val(TxtDesOrder.Text), MainCon)
                If Dr.Read = True And EntMode = 1 Then
                    If MsgBox("This Desigantion Order Already Exist Are You Auto Generate Designation Order", MsgBoxStyle.YesNo) = vbYes Then
                        ' The maximum order is aliased as Designationcode, and that alias is the
                        ' name read back below.
                        Dr = SKDATA("select max(DesignationOrder) Designationcode from Designation ", MainCon)
                        If Dr.Read = True Then
                            TxtDesOrder.Text = Val(Dr.Item("Designationcode") & "") + 1
                        End If
                    Else
                        TxtDesOrder.Focus()
                    End If
                Else
                    ' Moves on to the active flag; the chain of Enter keys ends at TxtCode, whose
                    ' Enter saves.
                    chkActive.Focus()
                End If
            Else
                MsgBox("Invalid DesignationOrder") : TxtDesOrder.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets HoCon to True only when HeadMainCon opens on HeadMainStr; any error shows its message
    ''' and leaves HoCon False.
    ''' </summary>
    Private Sub HoConChk()
        On Error GoTo L0
        HoCon = False
        ' A state other than 0 (Closed) means the connection is open, so it is closed before its
        ' connection string is replaced.
        If HeadMainCon.State <> 0 Then HeadMainCon.Close()
        HeadMainCon.ConnectionString = HeadMainStr
        HeadMainCon.Open() : HoCon = True
        Exit Sub
L0: MsgBox(Err.Description)
    End Sub
End Class
