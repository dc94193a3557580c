' Lists the databases on the SQL Server instance reached through MastStr in the CboDatabase list
' view and shrinks the log files of the ones the user checks. Fill_grid reads sysdatabases, then
' for each row queries sysprocesses, that database's sysfiles and DBCC SQLPERF(LOGSPACE) to fill
' the host, size and log-usage columns. Load and the F1 key call Fill_grid, and cmdLogFileClear
' calls it again after shrinking so the sizes reflect the result. Later steps depend on the column
' order, reading the database name from SubItems(0) and its id from SubItems(6).
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Public WithEvents cmdBackUp As System.Windows.Forms.Button
    Public WithEvents cmdLogFileClear As System.Windows.Forms.Button
    Public WithEvents cmdfocus As System.Windows.Forms.Button
    Public WithEvents cmdlostfocus As System.Windows.Forms.Button
    Public WithEvents cmdTempFileClear As System.Windows.Forms.Button

    Dim TmpMainDB As String = ""
    Dim TmpTranDB As String = ""
    Dim TmpBackDb As String = ""
    Dim TmpCompCode As String = ""
    Dim cmd1 As New SqlClient.SqlCommandBuilder
    Dim ada1 As New SqlClient.SqlDataAdapter
    Dim rs1 As New DataTable

    ''' <summary>
    ''' Rebuilds the list view from scratch on one connection to MastStr. It adds one row per
    ''' database first, then makes a second pass over the rows to fill the user, size and log
    ''' columns from further queries.
    ''' </summary>
    Private Sub Fill_grid()
        Dim TmpCon As New SqlClient.SqlConnection
        Dim TmpCmd, TmpCmd1 As SqlClient.SqlDataReader
        Dim I, USERS As Integer
        Dim c As Double
        Dim SKS As Integer
        Dim SYSNAME As String
        Dim sqlstr As String

        sqlstr = MastStr

        TmpCon.ConnectionString = MastStr
        TmpCon.Open()

        TmpCmd = SKDATA("Use Master", TmpCon)

        ' On Yes, only names starting with compcode are listed. Single quotes are doubled so the
        ' prefix stays inside the LIKE literal.
        If MsgBox("Do You Want Filter Database", MsgBoxStyle.YesNo, "Solsatro") = MsgBoxResult.Yes Then
            TmpCmd = SKDATA("SELECT * FROM SYSDATABASES WHERE name like '" & Replace(Trim(compcode), "'", "''") & "%' Order By name", TmpCon)
        Else
            TmpCmd = SKDATA("SELECT * FROM SYSDATABASES Order by Name", TmpCon)
        End If

        ' R is both the index of the row being filled and, after the loop, the number of databases
        ' found.
        R = 0
        With CboDatabase
            .Items.Clear()
            .Clear()
            ' These ten columns line up with the item text plus the nine subitems added below.
            ' Index 0 is the name, 6 is the DBID, 7 is the file name and 8 is the host list.
            .Columns.Add("DESCRIPTION", 125, HorizontalAlignment.Left)
            .Columns.Add("STATUS", 75, HorizontalAlignment.Right)
            .Columns.Add("USERS", 50, HorizontalAlignment.Right)
            .Columns.Add("MDF SIZE(MB)", 100, HorizontalAlignment.Right)
            .Columns.Add("LDF SIZE(MB)", 100, HorizontalAlignment.Right)
            .Columns.Add("LOG USAGE(%)", 100, HorizontalAlignment.Right)
            .Columns.Add("DBID", 100, HorizontalAlignment.Right)
            .Columns.Add("LOCATION", 250, HorizontalAlignment.Left)
            .Columns.Add("SYSTEM NAMES", 500, HorizontalAlignment.Left)
            .Columns.Add("PATH", 250, HorizontalAlignment.Left)

            Do While TmpCmd.Read
                ' A null or empty name becomes an empty item text rather than failing the string
                ' concatenation.
                .Items.Add(IIf(TmpCmd!Name & "" = "", "", TmpCmd!Name))
                .Items(R).SubItems.Add(0).Text = "ATTACHED"
                .Items(R).SubItems.Add(1).Text = ""
                .Items(R).SubItems.Add(2).Text = ""
                .Items(R).SubItems.Add(3).Text = ""
                .Items(R).SubItems.Add(4).Text = ""
                .Items(R).SubItems.Add(5).Text = TmpCmd!DBId
                .Items(R).SubItems.Add(6).Text = TmpCmd!FileName
                .Items(R).SubItems.Add(7).Text = ""
                ' The last column drops the file name's second character, so "C:\Data\x.mdf"
                ' becomes "C\Data\x.mdf".
                .Items(R).SubItems.Add(8).Text = Mid(TmpCmd!FileName, 1, 1) & Mid(TmpCmd!FileName, 3)

                R = R + 1
            Loop

            For I = 0 To .Items.Count - 1
                ' Val turns the DBID text back into a number for the sysprocesses filter. Each
                ' distinct host name connected to that database gives one row.
                TmpCmd1 = SKDATA("Select distinct hostname from sysprocesses where dbid = " & Val(.Items(I).SubItems(6).Text), TmpCon)
                USERS = 0
                SYSNAME = ""
                Do While TmpCmd1.Read
                    SYSNAME = SYSNAME & Trim(TmpCmd1!HostName & "") & ","
                    c = c + 1
                    USERS = USERS + 1
                Loop


                ' Removes the trailing comma, so "PC1,PC2," becomes "PC1,PC2".
                If SYSNAME <> "" Then SYSNAME = Mid(SYSNAME, 1, Len(SYSNAME) - 1)
                ' c counts the distinct hosts for this row only, because it is reset to 0 at the
                ' end of each pass.
                .Items(I).SubItems(2).Text = c
                .Items(I).SubItems(8).Text = SYSNAME

                TmpCmd1 = SKDATA("select * from sysdatabases where name='" & Replace(.Items(I).SubItems(0).Text, "'", "''") & "'", TmpCon)
                If TmpCmd1.Read = True Then
                    ' Closing brackets are doubled so the name stays inside its brackets. Sizes
                    ' are in 8 KB pages, so 1280 pages gives 1280*8/1024 = 10.00 MB. Groupid 1
                    ' sums the data files and groupid 0 sums the log files.
                    TmpCmd1 = SKDATA("select sum(size) As size from [" & Replace(.Items(I).SubItems(0).Text, "]", "]]") & "]..sysFILES where groupid = 1 ", TmpCon)
                    If TmpCmd1.Read = True Then .Items(I).SubItems(3).Text = Format(CDbl((TmpCmd1!Size * 8) / 1024), "0.00")

                    TmpCmd1 = SKDATA("select sum(size) As size from [" & Replace(.Items(I).SubItems(0).Text, "]", "]]") & "]..sysFILES where groupid = 0 ", TmpCon)
                    If TmpCmd1.Read = True Then .Items(I).SubItems(4).Text = Format(CDbl((TmpCmd1!Size * 8) / 1024), "0.00")


                    ' DBCC SQLPERF(LOGSPACE) returns one row per database. The row for this
                    ' database is found by a trimmed, case-insensitive name match, and the loop
                    ' stops at the first match.
                    TmpCmd1 = SKDATA("DBCC SQLPERF(LOGSPACE)", TmpCon)

                    SKS = 0
                    Do While TmpCmd1.Read
                        If UCase(Trim(TmpCmd1("database name"))) = UCase(Trim(.Items(I).SubItems(0).Text)) Then
                            .Items(I).SubItems(5).Text = Format(TmpCmd1("log space used (%)"), "0.00")
                            SKS = 1
                            Exit Do
                        End If
                        SKS = SKS + 1
                    Loop
                End If
                c = 0
                SYSNAME = ""
            Next
            .Focus()
        End With
        If TmpCon.State <> ConnectionState.Closed Then TmpCon.Close()
        ' This message shows whenever no rows were read, whether or not the filter was chosen.
        If R = 0 Then
            MsgBox("There is No Such Database in the Name of " & Trim(compcode), MsgBoxStyle.Critical, "LANTALOR")
        End If
    End Sub

    ''' <summary>
    ''' The form is resized, moved to the top-left corner and given key preview on every activation,
    ''' not just the first.
    ''' </summary>
    Private Sub FrmDataBaseUtilities_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = 1020
        Me.Height = 685
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True
    End Sub


    Private Sub FrmDataBaseUtilities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Width = 1020
        Me.Height = 685
        SkTimer.Enabled = True
        Me.Left = 0
        Me.Top = 0
        Me.KeyPreview = True

        ' These columns are temporary. Fill_grid, called below, clears them and adds its own ten
        ' in a different order.
        With CboDatabase
            .Items.Clear()
            .Clear()
            .Columns.Add("DESCRIPTION", 100, HorizontalAlignment.Right)
            .Columns.Add("PATH", 100, HorizontalAlignment.Right)
            .Columns.Add("STATUS", 100, HorizontalAlignment.Right)
            .Columns.Add("LOCATION", 100, HorizontalAlignment.Right)
            .Columns.Add("USERS", 100, HorizontalAlignment.Right)
            .Columns.Add("SYSTEM NAMES", 100, HorizontalAlignment.Right)
            .Columns.Add("DBID", 100, HorizontalAlignment.Right)
            .Columns.Add("MDF SIZE(MB)", 100, HorizontalAlignment.Right)
            .Columns.Add("LDF SIZE(MB)", 100, HorizontalAlignment.Right)
            .Columns.Add("LOG USAGE(%)", 100, HorizontalAlignment.Right)
        End With
        ' Shows the stored value for the BACKUPPATH parameter in TxtFile.
        TxtFile.Text = SKPARAMCONTROL("BACKUPPATH", "PARAMTEXT")
        Fill_grid()

    End Sub

    ''' <summary>
    ''' The form makes itself an MDI child of MainForm and shows MainForm, so the form opens inside
    ''' it.
    ''' </summary>
    Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = MainForm
        MainForm.Show()

    End Sub

    Private Sub CboDatabase_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboDatabase.KeyDown
        ' F1 in the list reloads it, asking again whether to filter.
        If e.KeyCode = Keys.F1 Then
            Call Fill_grid()
        End If
    End Sub

    ''' <summary>
    ''' For each checked database, switches to SIMPLE recovery, shrinks its files, then switches
    ''' back to FULL. Afterwards it reloads the grid to show the new sizes.
    ''' </summary>
    Private Sub cmdLogFileClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogFileClear.Click

        Dim LocalBlnItem As Boolean = False
        Dim I As Integer
        Dim TmpCon As SqlClient.SqlConnection
        Dim TmpCmd, TmpCmd1 As SqlClient.SqlDataReader

        imgFish.Visible = True
        imgFish.Refresh()

        With CboDatabase
            For I = 0 To .Items.Count - 1
                imgFish.Refresh()
                If .Items(I).Checked = True Then     ' checks whether an item is checked or not
                    LocalBlnItem = True
                    LblProcessing.Visible = True
                    LblProcessing.Text = UCase(Trim(.Items(I).SubItems(0).Text) & "    DataBase Logfile Clear Processing")
                    LblProcessing.Refresh()


                    'Shrink part inside:
                    TmpCon = New SqlClient.SqlConnection
                    TmpCon.ConnectionString = MastStr
                    TmpCon.Open()

                    ' The recovery model is changed on a master connection. In SIMPLE recovery the
                    ' log can be truncated at a checkpoint, which lets the shrink below free log
                    ' space. With NO_WAIT the statement fails at once if it cannot complete
                    ' immediately, instead of waiting.
                    TmpCmd = SKDATA("ALTER DATABASE [" & Replace(Trim(.Items(I).SubItems(0).Text), "]", "]]") & "] SET RECOVERY SIMPLE WITH NO_WAIT", TmpCon)
                    If TmpCon.State <> ConnectionState.Closed Then TmpCon.Close()
                    ' A connection to the database itself is needed because sysfiles and DBCC
                    ' SHRINKFILE work on the current database.
                    TmpCon = SKConnection(Trim(.Items(I).SubItems(0).Text))
                    ' The data-file shrink runs only when ChkDataSyncronize is checked. The
                    ' log-file shrink below runs in every case.
                    If ChkDataSyncronize.Checked = True Then
                        TmpCmd = SKDATA("DBCC SHRINKDATABASE ([" & Replace(Trim(.Items(I).SubItems(0).Text), "]", "]]") & "])", TmpCon)

                        TmpCmd = SKDATA("SELECT NAME FROM SYSFILES WHERE FILEID = 1", TmpCon)
                        ' Fileid 1 is the primary data file, and the second argument asks DBCC
                        ' SHRINKFILE for a target size of 1 MB.
                        If TmpCmd.Read = True Then TmpCmd1 = SKDATA(" dbcc shrinkfile([" & Replace(Trim(TmpCmd!Name), "]", "]]") & "],1)", TmpCon)
                    End If

                    ' Fileid 2 is the first log file, also shrunk toward 1 MB.
                    TmpCmd = SKDATA("SELECT NAME FROM SYSFILES WHERE FILEID = 2", TmpCon)
                    If TmpCmd.Read = True Then TmpCmd1 = SKDATA(" dbcc shrinkfile([" & Replace(Trim(TmpCmd!Name), "]", "]]") & "],1)", TmpCon)
                    If TmpCon.State <> ConnectionState.Closed Then TmpCon.Close()

                    ' The same connection object is reused by pointing it back at master to
                    ' restore the recovery model.
                    TmpCon.ConnectionString = MastStr
                    TmpCon.Open()

                    ' After returning to FULL, log backups need a new full or differential backup
                    ' before they can resume, because the SIMPLE step breaks the log chain.
                    TmpCmd = SKDATA("ALTER DATABASE [" & Replace(Trim(.Items(I).SubItems(0).Text), "]", "]]") & "] SET RECOVERY FULL WITH NO_WAIT", TmpCon)

                    If TmpCon.State <> ConnectionState.Closed Then TmpCon.Close()

                    TmpCon.ConnectionString = MastStr
                    TmpCon.Open()
                    If TmpCon.State <> ConnectionState.Closed Then TmpCon.Close()

                End If
            Next

            If LocalBlnItem = False Then
                MsgBox("First Select Database")
            End If
        End With

        imgFish.Visible = False
        imgFish.Refresh()
        LblProcessing.Visible = False
        ' Reloading runs whether or not anything was checked, and it asks the filter question
        ' again.
        Call Fill_grid()
    End Sub

End Class
