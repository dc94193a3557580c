' Compacts and backs up the SQL Server databases checked in CboDatabase, and handles the form's
' folder picker, exit, field highlighting and install panel. The backup click runs two passes over
' the checked items. The first pass switches each database to SIMPLE recovery, shrinks its FILEID
' 2 file and switches it back to FULL. The second pass runs only if something was checked and a
' folder was given: it writes and runs a batch file that deletes that weekday's old backup, then
' issues BACKUP DATABASE. MastStr supplies the server-level connection for the ALTER and BACKUP
' statements.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    Private Sub cmdBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackUp.Click
        Dim i As Integer
        Dim rs As SqlDataReader
        Dim rs1 As SqlDataReader
        Dim cmd As SqlCommand
        Dim conn As SqlConnection
        ' Set by the first pass and checked only after it ends, so the shrink work is skipped
        ' entirely when nothing is checked.
        Dim Flag As Boolean = False
        imgFish.Visible = True
        imgFish.Refresh()
        LblProcessCount.Visible = True
        LblProcessCount.Refresh()
        With CboDatabase
            For i = 0 To Cbodatabase.Items.Count - 1
                imgFish.Refresh()
                LblProcessCount.Refresh()
                LblProcessCount.Text = ""
                LblProcessCount.Refresh()
                If .Items.Item(i).Checked = True Then
                    Flag = True
                    LblProcessing.Visible = True
                    LblProcessing.Text = UCase(Trim(.Items(i).SubItems(0).Text) + "    DataBase Logfile Clear Processing")
                    LblProcessing.Refresh()

                    ' conn is left open on MastStr at the end of each iteration, so it is closed
                    ' here before a new one is made.
                    If conn IsNot Nothing AndAlso conn.State <> 0 Then
                        conn.Close()
                    End If
                    conn = New SqlConnection
                    conn.ConnectionString = MastStr
                    conn.Open()

                    ' Doubling "]" keeps a database name that contains a bracket inside one quoted
                    ' identifier.
                    rs = SKDATA("ALTER DATABASE [" & Replace(Trim(.Items(i).SubItems(0).Text), "]", "]]") & "] SET RECOVERY SIMPLE WITH NO_WAIT", conn)
                    If conn.State <> 0 Then
                        conn.Close()
                    End If
                    ' FILEID 2 must be read from the database's own sysfiles, so this connection
                    ' comes from SKConnection for that database rather than from MastStr.
                    conn = SKConnection(Trim(.Items(i).SubItems(0).Text))
                    rs = SKDATA("SELECT NAME FROM SYSFILES WHERE FILEID = 2", conn)
                    If rs.Read Then
                        ' Runs only if a FILEID 2 row exists, which in SQL Server is the first log
                        ' file. The quotes are doubled for the N'' literal, and the file is shrunk
                        ' toward 1 MB.
                        rs1 = SKDATA(" dbcc shrinkfile(N'" & Replace(Trim(rs("Name")), "'", "''") & "',1)", conn)
                    End If
                    If conn.State <> 0 Then
                        conn.Close()
                    End If

                    ' Reuses the object returned by SKConnection, now closed, by pointing it back
                    ' at MastStr to restore FULL recovery.
                    conn.ConnectionString = MastStr
                    conn.Open()

                    rs = SKDATA("ALTER DATABASE [" & Replace(Trim(.Items(i).SubItems(0).Text), "]", "]]") & "] SET RECOVERY FULL WITH NO_WAIT", conn)
                    If conn.State <> 0 Then
                        conn.Close()
                    End If

                    conn.ConnectionString = MastStr
                    conn.Open()

                End If
            Next
            ' Closes whatever connection the last checked item left open.
            If conn IsNot Nothing AndAlso conn.State <> 0 Then
                conn.Close()
            End If
        End With

        If Flag = False Then
            imgFish.Visible = False
            imgFish.Refresh()
            LblProcessCount.Visible = False
            LblProcessCount.Refresh()
            MsgBox("Select Database First")
            Exit Sub
        End If

        Dim fname As String
        Dim nowDate As Date
        Dim strQry As String
        Dim ConN1 As SqlConnection
        With CboDatabase
            ' The handler covers only statements from here on, so errors in the shrink pass above
            ' are not reported through it.
            On Error GoTo ErrorHandler
            ' The shrink pass has already run by now, so an empty path leaves the databases shrunk
            ' but not backed up.
            If Trim(txtFile.Text) = "" Then
                imgFish.Visible = False
                imgFish.Refresh()
                LblProcessCount.Visible = False
                LblProcessCount.Refresh()
                MsgBox("Please Fill Path")
                cmdBrowse.Focus()
            Else
                ' Removes one trailing backslash, for example "D:\Bak\" becomes "D:\Bak", so later
                ' "\" joins don't double it.
                If Mid(Trim(txtFile.Text), Len(Trim(txtFile.Text)), 1) = "\" Then
                    txtFile.Text = Mid(Trim(txtFile.Text), 1, Len(Trim(txtFile.Text)) - 1)
                End If
                nowDate = Format(Now.ToString("dd/MMM/yyyy"), "")
                For i = 0 To Cbodatabase.Items.Count - 1
                    imgFish.Refresh()
                    LblProcessCount.Refresh()
                    LblProcessCount.Text = ""
                    LblProcessCount.Refresh()
                    If .Items.Item(i).Checked = True Then
                        LblProcessing.Visible = True
                        LblProcessing.Text = UCase(Trim(.Items(i).SubItems(0).Text) + "    DataBase BackUp Processing")
                        LblProcessing.Refresh()
                        strQry = ""
                        ' Weekday uses Sunday as day 1. On a Monday with a database named Sales,
                        ' strQry becomes "SkMonSales".
                        If Weekday(nowDate) = 1 Then strQry = "SkSun" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 2 Then strQry = "SkMon" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 3 Then strQry = "SkTue" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 4 Then strQry = "SkWed" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 5 Then strQry = "SkThu" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 6 Then strQry = "SkFri" & Trim(.Items(i).SubItems(0).Text)
                        If Weekday(nowDate) = 7 Then strQry = "SkSat" & Trim(.Items(i).SubItems(0).Text)
                        ' File number 1 is reopened in Output mode for every database, so skde.bat
                        ' is overwritten each time and holds only the current database's delete.
                        FileOpen(1, Trim(txtFile.Text) & "\skde.bat", OpenMode.Output, OpenAccess.Write, OpenShare.Default, Len(1))
                        PrintLine(1, "@ echo off")
                        PrintLine(1, "CD\")
                        PrintLine(1, "CD /D """ & Trim(txtFile.Text) & "\""")
                        If Weekday(nowDate) = 1 Then
                            PrintLine(1, "del ""SkSun" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 2 Then
                            PrintLine(1, "del ""SkMon" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 3 Then
                            PrintLine(1, "del ""SkTue" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 4 Then
                            PrintLine(1, "del ""SkWed" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 5 Then
                            PrintLine(1, "del ""SkThu" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 6 Then
                            PrintLine(1, "del ""SkFri" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If
                        If Weekday(nowDate) = 7 Then
                            PrintLine(1, "del ""SkSat" & Trim(.Items(i).SubItems(0).Text) & ".bak""")
                        End If

                        PrintLine(1, "exit")
                        FileClose(1)
                        ' Shell is not asked to wait, so the call returns once the batch has
                        ' started.
                        Shell("""" & Trim(txtFile.Text) & "\skde.bat""", AppWinStyle.Hide)
                        If Radiodate.Checked = True Then
                            ' The parts are not zero-padded. For Sales at day 5 of March, 9:07:03,
                            ' the name ends "5Mar" plus the year, then "H9M7S3.bak".
                            fname = Trim(txtFile.Text) & "\" & Trim(.Items(i).SubItems(0).Text) & Now.Day & MonthName(Now.Month, True) & Now.Year & "H" & Now.Hour & "M" & Now.Minute & "S" & Now.Second & ".bak"
                        Else
                            ' The weekday name repeats every week, and WITH FORMAT rewrites the
                            ' media, so each weekday keeps a single rolling backup.
                            fname = Trim(txtFile.Text) & "\" & strQry & ".bak"
                        End If

                        ConN1 = New SqlConnection
                        ConN1.ConnectionString = MastStr
                        ConN1.Open()
                        ' The backup set name always comes from strQry, even when the file name is
                        ' date-stamped.
                        cmd = New SqlCommand("BACKUP DATABASE [" & Replace(Trim(.Items(i).SubItems(0).Text), "]", "]]") & "] TO  DISK = N'" & Replace(Trim(fname), "'", "''") & "' with format,name='" & Replace(Trim(strQry), "'", "''") & ".bak'", ConN1)
                        ' ConN1 is already open here, so this closes it and the next line reopens
                        ' it.
                        If cmd.Connection.State <> 0 Then
                            cmd.Connection.Close()
                        End If
                        cmd.Connection.Open()
                        ' Zero removes the command time limit, so large backups are not cut off.
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                        If ConN1.State <> 0 Then
                            ConN1.Close()
                        End If

                    End If

                Next
                ' Called once, after every checked database has been backed up.
                Fill_grid()
                imgFish.Visible = False
                imgFish.Refresh()
                LblProcessCount.Visible = False
                LblProcessCount.Refresh()
                MsgBox("Backup Sucessfully")
                LblProcessing.Text = ""
                LblProcessing.Refresh()
                LblProcessing.Visible = False
            End If
            imgFish.Visible = False
            imgFish.Refresh()
            LblProcessCount.Visible = False
            LblProcessCount.Refresh()

            Exit Sub
' Reached from any runtime error after the handler was set. It closes ConN1 and shows
' Err.Description.
ErrorHandler:
            If ConN1 IsNot Nothing AndAlso ConN1.State <> 0 Then
                ConN1.Close()
            End If
            imgFish.Visible = False
            imgFish.Refresh()
            LblProcessCount.Visible = False
            LblProcessCount.Refresh()
            MsgBox(Err.Description)
        End With
    End Sub




    ''' <summary>
    ''' Only a confirmed folder choice replaces txtFile; the field gets focus either way.
    ''' </summary>
    Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBrowse.Click
        ' Only a confirmed selection is copied into the box.
        If SKFolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            txtFile.Text = SKFolderBrowserDialog.SelectedPath
        End If
        txtFile.Focus()

    End Sub

    ''' <summary>
    ''' Minimises the form instead of closing it, and shows Picture1 on MainForm before calling
    ''' ViewSet.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub

    Private Sub txtFile_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFile.Enter
        BackColorSk(sender, 1)
    End Sub

    Private Sub txtFile_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFile.Leave
        BackColorSk(sender, 0)
    End Sub

    ''' <summary>
    ''' Str is late-bound, so any control with a backcolor property works. Pattern 1 gives aqua, and
    ''' any other value gives white.
    ''' </summary>
    Sub BackColorSk(ByVal Str As Object, ByVal Pattern As Integer)
        If Pattern = 1 Then
            Str.backcolor = Color.Aqua
        Else
            Str.backcolor = Color.White
        End If
    End Sub

    Private Sub CmdInstall_Click(sender As Object, e As EventArgs) Handles CmdInstall.Click
        ' SKPerMision must run first, because RetComP is read straight after it.
        SKPer.SKPerMision(compcode)
        If SKPer.RetComP = "DEMO" Then
            FrameInstall.Visible = False
            MsgBox("PYRATED VERSION")
            Exit Sub
        Else
            FrameInstall.Visible = True
            DtpFrDate.Value = Now.ToString("dd/MMM/yyyy")
            ' Sets the start of the April-to-March year. On or before 31 March the start is 1
            ' April of the previous two-digit year (yy minus 1); otherwise it is 1 April of this
            ' year.
            If DtpFrDate.Value <= "31/Mar/" & Now.ToString("yy") Then
                DtpFrDate.Value = "01/Apr/" & Now.ToString("yy") - 1
            Else
                DtpFrDate.Value = "01/Apr/" & Now.ToString("yy")
            End If
            DtpFrDate.Focus()
        End If

    End Sub


End Class
