' Validates day-month-year strings typed at fixed character positions and fills ComboBoxes from
' SQL queries. Each date check maps the two-digit month to a three-letter abbreviation, builds
' "day/Mon/year" and accepts it only if IsDate does. The Boolean date checks also store that
' normalized text in the module-level chkdate, so callers read chkdate only after a True result.
' The combo fillers run a query through SKDATA and either add text items of a name padded to 100
' characters, a backtick and a code, or bind a list of SKComboClass objects through DisplayMember
' and ValueMember.
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.Sockets
Partial Module conset
    ''' <summary>
    ''' Expects ten characters with day at 1-2, month at 4-5 and year at 7-10. Any month other than
    ''' 01-12 leaves mon empty and returns False without touching chkdate.
    ''' </summary>
    Public Function SKDate(ByVal dat As String) As Boolean
        Dim mon As String = ""
        SKDate = False
        If Len(Trim(dat)) = 10 Then
            If Mid(dat, 4, 2) = "01" Then mon = "Jan"
            If Mid(dat, 4, 2) = "02" Then mon = "Feb"
            If Mid(dat, 4, 2) = "03" Then mon = "Mar"
            If Mid(dat, 4, 2) = "04" Then mon = "Apr"
            If Mid(dat, 4, 2) = "05" Then mon = "May"
            If Mid(dat, 4, 2) = "06" Then mon = "Jun"
            If Mid(dat, 4, 2) = "07" Then mon = "Jul"
            If Mid(dat, 4, 2) = "08" Then mon = "Aug"
            If Mid(dat, 4, 2) = "09" Then mon = "Sep"
            If Mid(dat, 4, 2) = "10" Then mon = "Oct"
            If Mid(dat, 4, 2) = "11" Then mon = "Nov"
            If Mid(dat, 4, 2) = "12" Then mon = "Dec"
            ' IsDate also rejects day values the month cannot hold, such as 31 with month 04.
            If Not Trim(mon) = "" Then
                If IsDate(Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)) Then
                    SKDate = True
                    ' Set only on success, so a failed check leaves chkdate holding the last good
                    ' value.
                    chkdate = Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same positions and rules as SKDate but returns the normalized text. It returns an
    ''' empty string on any failure, and chkdate is never written.
    ''' </summary>
    Public Function SKDateReturn(ByVal dat As String) As String
        Dim mon As String = ""
        Dim stdate As String = ""
        If Len(Trim(dat)) = 10 Then
            If Mid(dat, 4, 2) = "01" Then mon = "Jan"
            If Mid(dat, 4, 2) = "02" Then mon = "Feb"
            If Mid(dat, 4, 2) = "03" Then mon = "Mar"
            If Mid(dat, 4, 2) = "04" Then mon = "Apr"
            If Mid(dat, 4, 2) = "05" Then mon = "May"
            If Mid(dat, 4, 2) = "06" Then mon = "Jun"
            If Mid(dat, 4, 2) = "07" Then mon = "Jul"
            If Mid(dat, 4, 2) = "08" Then mon = "Aug"
            If Mid(dat, 4, 2) = "09" Then mon = "Sep"
            If Mid(dat, 4, 2) = "10" Then mon = "Oct"
            If Mid(dat, 4, 2) = "11" Then mon = "Nov"
            If Mid(dat, 4, 2) = "12" Then mon = "Dec"
            If Not Trim(mon) = "" Then
                If IsDate(Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)) Then
                    stdate = Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)
                End If
            End If
        End If
        SKDateReturn = stdate
    End Function
    ''' <summary>
    ''' Eight-character variant with a two-digit year at 7-8. The result keeps that two-digit year,
    ''' giving "dd/Mon/yy", and IsDate decides which century it falls in.
    ''' </summary>
    Public Function SKDateMachine(ByVal dat As String) As Boolean
        Dim mon As String = ""
        SKDateMachine = False
        If Len(Trim(dat)) = 8 Then
            If Mid(dat, 4, 2) = "01" Then mon = "Jan"
            If Mid(dat, 4, 2) = "02" Then mon = "Feb"
            If Mid(dat, 4, 2) = "03" Then mon = "Mar"
            If Mid(dat, 4, 2) = "04" Then mon = "Apr"
            If Mid(dat, 4, 2) = "05" Then mon = "May"
            If Mid(dat, 4, 2) = "06" Then mon = "Jun"
            If Mid(dat, 4, 2) = "07" Then mon = "Jul"
            If Mid(dat, 4, 2) = "08" Then mon = "Aug"
            If Mid(dat, 4, 2) = "09" Then mon = "Sep"
            If Mid(dat, 4, 2) = "10" Then mon = "Oct"
            If Mid(dat, 4, 2) = "11" Then mon = "Nov"
            If Mid(dat, 4, 2) = "12" Then mon = "Dec"
            If Not Trim(mon) = "" Then
                If IsDate(Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 2)) Then
                    SKDateMachine = True
                    chkdate = Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 2)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Eight characters with no separators, read month first: month at 1-2, day at 3-4 and year at
    ''' 5-8. For example, "12" in the first two places becomes "Dec", and the day is moved to the
    ''' front of chkdate.
    ''' </summary>
    Public Function SKDateMachineCap(ByVal dat As String) As Boolean
        Dim mon As String = ""
        SKDateMachineCap = False
        If Len(Trim(dat)) = 8 Then
            If Mid(dat, 1, 2) = "01" Then mon = "Jan"
            If Mid(dat, 1, 2) = "02" Then mon = "Feb"
            If Mid(dat, 1, 2) = "03" Then mon = "Mar"
            If Mid(dat, 1, 2) = "04" Then mon = "Apr"
            If Mid(dat, 1, 2) = "05" Then mon = "May"
            If Mid(dat, 1, 2) = "06" Then mon = "Jun"
            If Mid(dat, 1, 2) = "07" Then mon = "Jul"
            If Mid(dat, 1, 2) = "08" Then mon = "Aug"
            If Mid(dat, 1, 2) = "09" Then mon = "Sep"
            If Mid(dat, 1, 2) = "10" Then mon = "Oct"
            If Mid(dat, 1, 2) = "11" Then mon = "Nov"
            If Mid(dat, 1, 2) = "12" Then mon = "Dec"
            If Not Trim(mon) = "" Then
                If IsDate(Mid(dat, 3, 2) & "/" & mon & "/" & Mid(dat, 5, 4)) Then
                    SKDateMachineCap = True
                    chkdate = Mid(dat, 3, 2) & "/" & mon & "/" & Mid(dat, 5, 4)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same positions and length as SKDate and also writes chkdate on success.
    ''' </summary>
    Public Function SKDateMachineNew(ByVal dat As String) As Boolean
        Dim mon As String = ""
        SKDateMachineNew = False
        If Len(Trim(dat)) = 10 Then
            If Mid(dat, 4, 2) = "01" Then mon = "Jan"
            If Mid(dat, 4, 2) = "02" Then mon = "Feb"
            If Mid(dat, 4, 2) = "03" Then mon = "Mar"
            If Mid(dat, 4, 2) = "04" Then mon = "Apr"
            If Mid(dat, 4, 2) = "05" Then mon = "May"
            If Mid(dat, 4, 2) = "06" Then mon = "Jun"
            If Mid(dat, 4, 2) = "07" Then mon = "Jul"
            If Mid(dat, 4, 2) = "08" Then mon = "Aug"
            If Mid(dat, 4, 2) = "09" Then mon = "Sep"
            If Mid(dat, 4, 2) = "10" Then mon = "Oct"
            If Mid(dat, 4, 2) = "11" Then mon = "Nov"
            If Mid(dat, 4, 2) = "12" Then mon = "Dec"
            If Not Trim(mon) = "" Then
                If IsDate(Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)) Then
                    SKDateMachineNew = True
                    chkdate = Mid(dat, 1, 2) & "/" & mon & "/" & Mid(dat, 7, 4)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Fills Items directly, so the combo must not have a DataSource bound when this runs. Clear()
    ''' drops any earlier entries.
    ''' </summary>
    Public Function Metal(ByVal combo As ComboBox) As ComboBox
        With combo
            .Items.Clear()
            Dim MetalData As SqlDataReader
            ' isnull lets rows whose Active is NULL count as active. Only rows with Active equal
            ' to 'N' are excluded.
            MetalData = SKDATA("select MetalName,MetalCode from metal  where isnull(Active,'')<>'N' order by MetalOrder", MainCon)
            Dim I As Integer = 0
            Do While MetalData.Read
                ' LSet pads or truncates the name to exactly 100 characters before the backtick.
                ' For example, "Gold" becomes "Gold" plus 96 spaces, then "`" and the code, so the
                ' code always starts at character 102.
                .Items.Add(LSet(IIf(MetalData("MetalName") & "" = "", "", Trim(MetalData("MetalName"))), 100) & "`" & IIf(MetalData("MetalCode") & "" = "", "", MetalData("MetalCode")))
                I = I + 1
            Loop
        End With
        Metal = combo
    End Function
    ''' <summary>
    ''' Binds the rows as SKComboClass objects instead of adding text items. Each Value is a
    ''' backtick followed by the code, and each Description is the trimmed name.
    ''' </summary>
    Public Function MetalSet(ByVal combo As ComboBox) As ComboBox
        Dim combocontent As New ArrayList
        With combo
            ' Unbinds any previous list before the new one is built and assigned.
            .DataSource = Nothing
            .Text = ""
            Dim UserGrop As SqlDataReader
            UserGrop = SKDATA("select MetalName,MetalCode from metal  where isnull(Active,'')<>'N' order by MetalOrder", MainCon)
            Dim I As Integer = 0
            Do While UserGrop.Read
                If UserGrop("MetalName") IsNot DBNull.Value Then combocontent.Add(New SKComboClass(IIf(UserGrop("MetalName") & "" = "", "", Trim(UserGrop("MetalName"))), "`" & IIf(UserGrop("MetalCode") & "" = "", "", UserGrop("MetalCode"))))
                I = I + 1
            Loop
            If I = 0 Then combocontent.Add(New SKComboClass("", ""))
            .DataSource = combocontent
            .DisplayMember = "Description"
            .ValueMember = "Value"
        End With
        MetalSet = combo
    End Function
    ''' <summary>
    ''' Aliases the Category columns to MetalName and MetalCode so the row handling matches Metal.
    ''' Items are ordered by name rather than by a sort-order column.
    ''' </summary>
    Public Function Category(ByVal combo As ComboBox) As ComboBox
        With combo
            .Items.Clear()
            Dim MetalData As SqlDataReader
            MetalData = SKDATA("select CategoryName as MetalName,CategoryCode as MetalCode from Category  where isnull(Active,'')<>'N' order by CategoryName", MainCon)
            Dim I As Integer = 0
            Do While MetalData.Read
                .Items.Add(LSet(IIf(MetalData("MetalName") & "" = "", "", Trim(MetalData("MetalName"))), 100) & "`" & IIf(MetalData("MetalCode") & "" = "", "", MetalData("MetalCode")))
                I = I + 1
            Loop
        End With
        Category = combo
    End Function
    ''' <summary>
    ''' Follows the same binding, NULL-skip and empty-placeholder rules as MetalSet, applied to
    ''' Category rows.
    ''' </summary>
    Public Function CategorySet(ByVal combo As ComboBox) As ComboBox
        Dim combocontent As New ArrayList
        With combo
            .DataSource = Nothing
            .Text = ""
            Dim UserGrop As SqlDataReader
            UserGrop = SKDATA("select CategoryName as MetalName,CategoryCode as MetalCode from Category  where isnull(Active,'')<>'N' order by CategoryName", MainCon)
            Dim I As Integer = 0
            Do While UserGrop.Read
                If UserGrop("MetalName") IsNot DBNull.Value Then combocontent.Add(New SKComboClass(IIf(UserGrop("MetalName") & "" = "", "", Trim(UserGrop("MetalName"))), "`" & IIf(UserGrop("MetalCode") & "" = "", "", UserGrop("MetalCode"))))
                I = I + 1
            Loop
            If I = 0 Then combocontent.Add(New SKComboClass("", ""))
            .DataSource = combocontent
            .DisplayMember = "Description"
            .ValueMember = "Value"
        End With
        CategorySet = combo
    End Function
    ''' <summary>
    ''' Lists every product, with no Active filter. Names are not padded, so the backtick comes
    ''' right after the trimmed name.
    ''' </summary>
    Public Function ProName(ByVal combo As ComboBox) As ComboBox
        With combo
            .Items.Clear()
            Dim MetalData As SqlDataReader
            MetalData = SKDATA("select ProName as MetalName,ProCode as MetalCode from Product order by ProName", MainCon)
            Dim I As Integer = 0
            Do While MetalData.Read
                ' Val turns the code into a number. An empty code gives 0, and a code such as
                ' "A12" also gives 0 because Val stops at the first non-numeric character.
                .Items.Add(IIf(MetalData("MetalName") & "" = "", "", Trim(MetalData("MetalName"))) & "`" & Val(IIf(MetalData("MetalCode") & "" = "", "", MetalData("MetalCode"))))
                I = I + 1
            Loop
        End With
        ProName = combo
    End Function
    ''' <summary>
    ''' The query in STRSTR must return columns named Name and Code, and it runs on the connection
    ''' passed in rather than MainCon.
    ''' </summary>
    Public Function FillComboBox(ByVal combo As ComboBox, ByVal STRSTR As String, ByVal STRDATA As SqlConnection, ByVal DEFAULTNAME As String) As ComboBox
        With combo
            .Items.Clear()
            .Text = ""
            ' The default entry goes in first, uppercased, with no padding or backtick, so it
            ' carries no code part.
            If Not Trim(DEFAULTNAME) = "" Then
                .Items.Add(UCase(Trim(DEFAULTNAME)))
            End If
            Dim dataread As SqlDataReader
            dataread = SKDATA(STRSTR, STRDATA)
            Dim I As Integer = 0
            Do While dataread.Read
                If Not dataread("Name") Is DBNull.Value Then
                    .Items.Add(LSet(IIf(dataread("Name") & "" = "", "", Trim(dataread("Name") & "")), 100) & "`" & IIf(dataread("Code") & "" = "", "", dataread("Code") & ""))
                    I = I + 1
                End If
            Loop
            dataread.Close()
        End With
        FillComboBox = combo
    End Function
End Module
