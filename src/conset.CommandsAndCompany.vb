' Opens database connections, runs maintenance statements against SQL Server, reads settings from
' PARAMCONTROL, and sets up the main menu for a company code. The SqlConnection helpers each close
' the connection they are given if it is not already closed, reopen it, and run one command, so
' each call starts from a freshly opened connection and leaves it open afterwards. SKCLEAR and
' SKCREATE report a failure with a Yes/No box; answering Yes runs the statement again. company
' sets menu visibility on MainForm for a company code. RetCompany builds an identifier from
' SKPer.RetComP plus hardware serials and checks it against fixed values for that code.
Imports System.Data.SqlClient
Partial Module conset

    '---------------------------------------------- This is Static Adodb Connection ------------------------------------------------
#Region "SKAdodbcon"

    ''' <summary>
    ''' Returns an open ADODB connection to the named database on the named server, using the
    ''' SQLOLEDB provider, the sa login and the module-level pass value.
    ''' </summary>
    Public Function SKADODBConnection(ByVal STRDataBase As String, ByVal StrServer As String) As ADODB.Connection
        Dim ADOCON As New ADODB.Connection
        ' The connection was created just above, so its State is 0 (closed) and this Close branch
        ' is not reached.
        If ADOCON.State <> 0 Then
            ADOCON.Close()
        End If
        ' Only the server name is trimmed; the database name goes in exactly as passed.
        ADOCON.ConnectionString = "Provider=SQLOLEDB;SERVER=" & Trim(StrServer) & ";DATABASE=" & STRDataBase & ";UID=sa;Password=" & pass & ""
        ADOCON.Open()
        SKADODBConnection = ADOCON
    End Function

#End Region

    '---------------------------------------------- This is Parameter current company ------------------------------------------------

#Region "SKPARAMCONTROL"

    ''' <summary>
    ''' Returns the first row's PARAM value as a string, or "" when no row matches or the value is
    ''' DBNull.
    ''' </summary>
    Public Function SKPARAMCONTROL(ByVal PARMCODE As String, ByVal PARAMTYPE As String) As String
        ' On any error, control jumps to ErrorHand, which can restart the whole lookup at ReCon.
        On Error GoTo ErrorHand
ReCon:
        Dim reader As SqlDataReader
        Dim STRSTR As String
        Dim COMMAND As SqlCommand
        ' PARAMTYPE is inserted as a column name and aliased PARAM, so the reader below always
        ' reads "PARAM". For example, PARAMTYPE " VALUE1 " gives "SELECT VALUE1 PARAM FROM
        ' PARAMCONTROL WHERE PARAMCODE=@PARAMCODE". Only the code is passed as a parameter.
        STRSTR = "SELECT " & Trim(PARAMTYPE) & " PARAM FROM PARAMCONTROL WHERE PARAMCODE=@PARAMCODE"
        COMMAND = New SqlCommand(STRSTR, MainCon)
        COMMAND.Parameters.AddWithValue("@PARAMCODE", Trim(PARMCODE))
        ' ConnectionState.Closed is 0, so any other state closes MainCon before it is reopened.
        If COMMAND.Connection.State <> 0 Then
            COMMAND.Connection.Close()
        End If
        COMMAND.Connection.Open()
        ' The SELECT runs here and then runs again as a reader on the next line. Only the reader's
        ' result is used.
        COMMAND.ExecuteNonQuery()
        reader = COMMAND.ExecuteReader()
        ' Set before reading, so a failure after this point still returns "". A failure before it
        ' returns Nothing when the user declines the retry.
        SKPARAMCONTROL = ""
        If reader.Read Then
            If Not reader("PARAM") Is System.DBNull.Value Then
                SKPARAMCONTROL = reader("PARAM")
            End If
        End If
        Exit Function
ErrorHand:
        ' An error with an empty description ends the function without asking, returning whatever
        ' has been assigned so far.
        If Trim(Err.Description) <> "" Then
            If MsgBox(Err.Description & " Are You Retry", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                GoTo ReCon
            End If
        End If
    End Function

#End Region

    '----------------------------------------------- This Function To Drop View or Table ---------------------------------------------

#Region "SKCLEAR"
    ''' <summary>
    ''' Drops a view or user table named STRSTR if one exists; nothing happens when neither exists.
    ''' The declared SqlDataReader result is always Nothing.
    ''' </summary>
    Function SKCLEAR(ByVal STRSTR As String, ByVal STRDATA As SqlConnection) As SqlDataReader

        Dim STRMESSAGE As String
        STRMESSAGE = ""
ReCon:
        Try
            ' Builds one T-SQL batch. For STRSTR "TMP1" it drops view TMP1 if sysobjects has a 'v'
            ' row of that name; otherwise it drops table TMP1 if a 'u' row exists. The view check
            ' comes first, so a view wins when both exist.
            Dim command As New SqlCommand("if exists (select * from sysobjects where type='v' and name='" & STRSTR & "') " & "drop view " & STRSTR & " " & "else " & "if exists (select * from sysobjects where type='u' and name='" & STRSTR & "') " & "drop table " & STRSTR & "", STRDATA)
            If command.Connection.State <> 0 Then
                command.Connection.Close()
            End If
            ' STRMESSAGE is empty on the first attempt, so that attempt uses the connection's
            ' ConnectionTimeout value as the command timeout. When the retry follows an error
            ' whose text starts with the 15 characters "Timeout expired", the timeout is raised to
            ' 720 seconds.
            If Mid(Trim(STRMESSAGE), 1, 15) = "Timeout expired" Then
                command.CommandTimeout = 720
            Else
                command.CommandTimeout = STRDATA.ConnectionTimeout
            End If
            command.Connection.Open()
            command.ExecuteNonQuery()
            ' Reached only on success. The retry path and the path where the user declines both
            ' fall through to the same Nothing below.
            SKCLEAR = Nothing
        Catch ex As Exception
            ' The error text is saved before jumping back, so the next pass can tell that the
            ' error was a timeout.
            If Trim(Err.Description) <> "" Then
                If MsgBox(Err.Description & " Are You Retry", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    STRMESSAGE = Err.Description
                    GoTo ReCon
                End If
            End If
        End Try
        SKCLEAR = Nothing
    End Function
#End Region

    '------------------------------------------------- This Function To Drop Index  ---------------------------------------------------

#Region "SKCLEARINDEX"
    ''' <summary>
    ''' Drops index STRSTR from STRTABLE when sysindexes has any index with that name. The check
    ''' matches on name alone, not on the table. There is no handler, so any exception goes to the
    ''' caller.
    ''' </summary>
    Function SKCLEARINDEX(ByVal STRSTR As String, ByVal STRTABLE As String, ByVal STRDATA As SqlConnection) As SqlDataReader
        ' For STRSTR "IX1" and STRTABLE "T1", the statement is "if exists (select * from
        ' sysindexes where name='IX1') drop INDEX T1.IX1".
        Dim command As New SqlCommand("if exists (select * from sysindexes where name='" & STRSTR & "') " & "drop INDEX " & STRTABLE & "." & STRSTR & " ", STRDATA)
        If command.Connection.State <> 0 Then
            command.Connection.Close()
        End If
        command.Connection.Open()
        command.ExecuteNonQuery()
        SKCLEARINDEX = Nothing
    End Function
#End Region

    '------------------------------------------------- This Function To Create View & Tables  -----------------------------------------

#Region "SKCREATE"
    ''' <summary>
    ''' Runs any given statement once. Returns True on success and False when the user declines a
    ''' retry or the error text is empty.
    ''' </summary>
    Public Function SKCREATE(ByVal STRSTR As String, ByVal STRDATA As SqlConnection) As Boolean
        Dim STRMESSAGE As String
        STRMESSAGE = ""
ReCon:
        Try
            Dim command As New SqlCommand(STRSTR, STRDATA)
            If command.Connection.State <> 0 Then
                command.Connection.Close()
            End If
            ' Same timeout escalation as SKCLEAR: the first try uses ConnectionTimeout, and a
            ' retry after a "Timeout expired" error uses 720 seconds.
            If Mid(Trim(STRMESSAGE), 1, 15) = "Timeout expired" Then
                command.CommandTimeout = 720
            Else
                command.CommandTimeout = STRDATA.ConnectionTimeout
            End If
            command.Connection.Open()
            command.ExecuteNonQuery()
            ' Exit here keeps the success path from reaching the False assignment at the end.
            SKCREATE = True
            Exit Function
        Catch ex As Exception
            If Trim(Err.Description) <> "" Then
                If MsgBox(Err.Description & " Are You Retry", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    STRMESSAGE = Err.Description
                    GoTo ReCon
                End If
            End If
        End Try
        ' Reached only when no retry was chosen.
        SKCREATE = False
    End Function
#End Region

#Region "SKCREATE1"
    ''' <summary>
    ''' Silent form of SKCREATE: there is no prompt, no retry and no timeout escalation.
    ''' </summary>
    Public Function SKCREATE1(ByVal STRSTR As String, ByVal STRDATA As SqlConnection) As Boolean
        Try
            Dim CMD As New SqlCommand(STRSTR, STRDATA)
            If CMD.Connection.State <> 0 Then
                CMD.Connection.Close()
            End If
            CMD.CommandTimeout = STRDATA.ConnectionTimeout
            CMD.Connection.Open()
            CMD.ExecuteNonQuery()
            SKCREATE1 = True
        Catch ex As Exception
            ' Leaving here without assigning returns the Boolean default, False, so callers see
            ' False for any failure.
            Exit Function
        End Try
    End Function
#End Region

#Region "SK Daemon btn Value Fix"
    ''' <summary>
    ''' Sets GROUPCOMPANY and shapes the MainForm menu for the code in strstr. Returns True for a
    ''' known code; any other code shows a message and ends the program.
    ''' </summary>
    Public Function company(ByVal strstr As String) As Boolean

        ' Wraps the trimmed compcode in single quotes, so compcode " C01 " becomes "'C01'".
        GROUPCOMPANY = "'" & Trim(compcode) & "'"
        ' There is no path that returns False normally: unknown codes end the program, and
        ' exceptions go to the caller.
        company = False

        ' Every item is hidden first, so each branch below only has to switch on what that code
        ' should see. An item not named in a branch stays hidden.
        MainForm.rep = 1
        MainForm.MnuFile.Visible = False
        MainForm.MnuClear.Visible = False
        MainForm.m1.Visible = False
        MainForm.MnuLogin.Visible = False
        MainForm.m2.Visible = False
        MainForm.MnuYearSelect.Visible = False
        MainForm.m3.Visible = False
        MainForm.MnuDataBaseUtility.Visible = False
        MainForm.m4.Visible = False
        MainForm.MnuOperatorLogRelease.Visible = False
        MainForm.MenuItem113.Visible = False
        MainForm.MnuSetup.Visible = False
        MainForm.MenuItem16.Visible = False
        MainForm.MnuExit.Visible = False
        MainForm.MnuGeneralMaster.Visible = False
        MainForm.MnuGeneral.Visible = False
        MainForm.MnuSecurityMaster.Visible = False
        MainForm.MenuItem23.Visible = False
        MainForm.MnuParamControl.Visible = False
        MainForm.MenuItem3.Visible = False
        MainForm.MnuCashCounter.Visible = False
        MainForm.MenuItem4.Visible = False
        MainForm.MnuHeadCreation.Visible = False
        MainForm.MenuItem2.Visible = False
        MainForm.MnuRemarks.Visible = False
        MainForm.M41.Visible = False
        MainForm.MnuStaff.Visible = False
        MainForm.MnuOperator.Visible = False
        MainForm.MenuItem10.Visible = False
        MainForm.MnuDepartment.Visible = False
        MainForm.MenuItem230.Visible = False
        MainForm.MnuDesignation.Visible = False
        MainForm.MenuItem1.Visible = False
        MainForm.MnuYearEnd.Visible = False
        MainForm.MnuTransaction.Visible = False
        MainForm.MnuJobCardEntry.Visible = False
        MainForm.MenuItem8.Visible = False
        MainForm.MnuJobCardReady.Visible = False
        MainForm.MenuItem9.Visible = False
        MainForm.MnuJobCardDelivery.Visible = False
        MainForm.MenuItem5.Visible = False
        MainForm.MnuJobCardReturn.Visible = False
        MainForm.MnuReport.Visible = False
        MainForm.MnuJobCardPending.Visible = False
        MainForm.MenuItem11.Visible = False
        MainForm.MnuJobCardReadys.Visible = False
        MainForm.MenuItem12.Visible = False
        MainForm.MnuJobCardDelivered.Visible = False
        MainForm.MenuItem13.Visible = False
        MainForm.MnuJobCardStatus.Visible = False
        MainForm.MenuItem7.Visible = False
        MainForm.MnuJobCardReturnReport.Visible = False
        MainForm.MenuItem6.Visible = False
        MainForm.MnuGeneralSms.Visible = False
        MainForm.MnuExits.Visible = False

        ' "SRR58" shows every item listed above except MenuItem2 and MnuRemarks, which stay
        ' hidden.
        If strstr = "SRR58" Then

            MainForm.MnuFile.Visible = True
            MainForm.MnuClear.Visible = True
            MainForm.m1.Visible = True
            MainForm.MnuLogin.Visible = True
            MainForm.m2.Visible = True
            MainForm.MnuYearSelect.Visible = True
            MainForm.m3.Visible = True
            MainForm.MnuDataBaseUtility.Visible = True
            MainForm.m4.Visible = True
            MainForm.MnuOperatorLogRelease.Visible = True
            MainForm.MenuItem113.Visible = True
            MainForm.MnuSetup.Visible = True
            MainForm.MenuItem16.Visible = True
            MainForm.MnuExit.Visible = True
            MainForm.MnuGeneralMaster.Visible = True
            MainForm.MnuGeneral.Visible = True
            MainForm.MnuSecurityMaster.Visible = True
            MainForm.MenuItem23.Visible = True
            MainForm.MnuParamControl.Visible = True
            MainForm.MenuItem3.Visible = True
            MainForm.MnuCashCounter.Visible = True
            MainForm.MenuItem4.Visible = True
            MainForm.MnuHeadCreation.Visible = True

            MainForm.M41.Visible = True
            MainForm.MnuStaff.Visible = True
            MainForm.MnuOperator.Visible = True
            MainForm.MenuItem10.Visible = True
            MainForm.MnuDepartment.Visible = True
            MainForm.MenuItem230.Visible = True
            MainForm.MnuDesignation.Visible = True
            MainForm.MenuItem1.Visible = True
            MainForm.MnuYearEnd.Visible = True
            MainForm.MnuTransaction.Visible = True
            MainForm.MnuJobCardEntry.Visible = True
            MainForm.MenuItem8.Visible = True
            MainForm.MnuJobCardReady.Visible = True
            MainForm.MenuItem9.Visible = True
            MainForm.MnuJobCardDelivery.Visible = True
            MainForm.MenuItem5.Visible = True
            MainForm.MnuJobCardReturn.Visible = True
            MainForm.MnuReport.Visible = True
            MainForm.MnuJobCardPending.Visible = True
            MainForm.MenuItem11.Visible = True
            MainForm.MnuJobCardReadys.Visible = True
            MainForm.MenuItem12.Visible = True
            MainForm.MnuJobCardDelivered.Visible = True
            MainForm.MenuItem13.Visible = True
            MainForm.MnuJobCardStatus.Visible = True
            MainForm.MenuItem7.Visible = True
            MainForm.MnuJobCardReturnReport.Visible = True
            MainForm.MenuItem6.Visible = True
            MainForm.MnuGeneralSms.Visible = True
            MainForm.MnuExits.Visible = True
        ElseIf strstr = "SRR94" Then

            ' "SRR94" shows the file, setup, master and staff menus, including MenuItem2 and
            ' MnuRemarks. Under transactions and reports it shows only MnuJobCardEntry, MnuReport,
            ' MnuJobCardStatus and MnuExits.
            MainForm.MnuFile.Visible = True
            MainForm.MnuClear.Visible = True
            MainForm.m1.Visible = True
            MainForm.MnuLogin.Visible = True
            MainForm.m2.Visible = True
            MainForm.MnuYearSelect.Visible = True
            MainForm.m3.Visible = True
            MainForm.MnuDataBaseUtility.Visible = True
            MainForm.m4.Visible = True
            MainForm.MnuOperatorLogRelease.Visible = True
            MainForm.MenuItem113.Visible = True
            MainForm.MnuSetup.Visible = True
            MainForm.MenuItem16.Visible = True
            MainForm.MnuExit.Visible = True
            MainForm.MnuGeneralMaster.Visible = True
            MainForm.MnuGeneral.Visible = True
            MainForm.MnuSecurityMaster.Visible = True
            MainForm.MenuItem23.Visible = True
            MainForm.MnuParamControl.Visible = True
            MainForm.MenuItem3.Visible = True
            MainForm.MnuCashCounter.Visible = True
            MainForm.MenuItem4.Visible = True
            MainForm.MnuHeadCreation.Visible = True
            MainForm.MenuItem2.Visible = True
            MainForm.MnuRemarks.Visible = True

            MainForm.M41.Visible = True
            MainForm.MnuStaff.Visible = True
            MainForm.MnuOperator.Visible = True
            MainForm.MenuItem10.Visible = True
            MainForm.MnuDepartment.Visible = True
            MainForm.MenuItem230.Visible = True
            MainForm.MnuDesignation.Visible = True
            MainForm.MenuItem1.Visible = True
            MainForm.MnuYearEnd.Visible = True
            MainForm.MnuTransaction.Visible = True
            MainForm.MnuJobCardEntry.Visible = True
            MainForm.MenuItem8.Visible = False
            MainForm.MnuJobCardReady.Visible = False
            MainForm.MenuItem9.Visible = False
            MainForm.MnuJobCardDelivery.Visible = False
            MainForm.MenuItem5.Visible = False
            MainForm.MnuJobCardReturn.Visible = False
            MainForm.MnuReport.Visible = True
            MainForm.MnuJobCardPending.Visible = False
            MainForm.MenuItem11.Visible = False
            MainForm.MnuJobCardReadys.Visible = False
            MainForm.MenuItem12.Visible = False
            MainForm.MnuJobCardDelivered.Visible = False
            MainForm.MenuItem13.Visible = False
            MainForm.MnuJobCardStatus.Visible = True
            MainForm.MenuItem7.Visible = False
            MainForm.MnuJobCardReturnReport.Visible = False
            MainForm.MenuItem6.Visible = False
            MainForm.MnuGeneralSms.Visible = False
            MainForm.MnuExits.Visible = True
        Else
            ' End stops the whole application right away, so no caller ever gets a result for an
            ' unknown code.
            MsgBox("Invalid Company")
            End
        End If

        company = True

    End Function

    ''' <summary>
    ''' Returns True only when the identifier built here exactly matches one of the fixed values
    ''' listed for strstr. An unknown code gives False.
    ''' </summary>
    Public Function RetCompany(ByVal strstr As String) As Boolean
        RetCompany = False
        ' The identifier starts with the trimmed SKPer.RetComP value; the hardware serials are
        ' added to it in a fixed order.
        SKCompID = Trim(SKPer.RetComP)
        Dim I As Integer
        I = 0

        ' MB_serial is cleared first, so the serials from an earlier call are not carried over.
        MB_serial = ""
        I = 0
        Dim searcher As System.Management.ManagementObjectSearcher

        searcher = New System.Management.ManagementObjectSearcher("select * from Win32_BaseBoard")
        For Each info As System.Management.ManagementBaseObject In searcher.Get()
            ' I = 0 holds only on the first pass, so only the first WMI instance of each class is
            ' used even when several are returned. The counter is reset before each query.
            If I = 0 Then MB_serial = MB_serial & Trim((info.Properties("SerialNumber").Value))
            I = I + 1
        Next

        I = 0
        Dim searcher1 As System.Management.ManagementObjectSearcher

        searcher1 = New System.Management.ManagementObjectSearcher("select * from Win32_Processor")
        For Each info As System.Management.ManagementBaseObject In searcher1.Get()

            If I = 0 Then MB_serial = MB_serial & Trim((info.Properties("ProcessorId").Value))
            I = I + 1
        Next

        I = 0
        Dim searcher2 As System.Management.ManagementObjectSearcher

        searcher2 = New System.Management.ManagementObjectSearcher("select * from Win32_BIOS")
        For Each info As System.Management.ManagementBaseObject In searcher2.Get()
            If I = 0 Then MB_serial = MB_serial & Trim((info.Properties("SerialNumber").Value))
            I = I + 1
        Next

        ' The final order is RetComP, then the baseboard serial, the processor id and the BIOS
        ' serial, with no separators. Any change to this order changes every comparison below.
        SKCompID = SKCompID & Trim(MB_serial)

        ' Each Case compares the trimmed identifier with whole strings. Adjacent literals are
        ' joined first, so a match needs the full joined text, and a value can appear under both
        ' codes.
        Select Case strstr
            Case "SRR58"

                ' The first matching branch sets True and the rest are skipped. If none matches,
                ' the function keeps the False set at its start.
                If Trim(SKCompID) = "14502415202008731615010831" & "78" & "BFBFF00860F" & "01System Serial Number" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "13104076" & "96" & "N/A" & "BFEBFBFF000306A927554979-7003262" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "19166367" & "79" & "PFFYQE21W9QB6Q" & "BFEBFBFF000306D4CND54872JB" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "13104076" & "96" & "N/A" & "BFEBFBFF000306A927554961-7001832" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "-16653281" & "84" & "To be filled by O.E.M." & "BFEBFBFF000306C3To be filled by O.E.M." Then
                    RetCompany = True
                End If

            Case "SRR94"

                If Trim(SKCompID) = "14502415202008731615010831" & "78" & "BFBFF00860F" & "01System Serial Number" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "13104076" & "96" & "N/A" & "BFEBFBFF000306A927554979-7003262" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "19166367" & "79" & "PFFYQE21W9QB6Q" & "BFEBFBFF000306D4CND54872JB" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "13104076" & "96" & "N/A" & "BFEBFBFF000306A927554961-7001832" Then
                    RetCompany = True
                ElseIf Trim(SKCompID) = "-19408124" & "55170398023406478" & "BFEBFBFF000506E3System Serial Number" Then
                    RetCompany = True
                End If

        End Select

    End Function

#End Region

End Module
