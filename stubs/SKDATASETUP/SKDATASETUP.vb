' Stand-in for SKDATASETUP.EXE, the maker's setup tool that FILE > SETUP starts from the program's folder and year end
' asks for. Run in that folder, for the company of jewellers.txt (line 1; server line 12, sa password line 13), it sets
' up one April-March year: the year database <CODE><yy><yy> and its copy <CODE>BK<yy><yy> are made if missing and, if
' they have no BControl table yet, get the tables and rows of Year.sql and YearRows.sql (in that folder, $(YEARCONTROL)
' filled in); then <CODE>MAIN gets the year's sksunyear row if it has none for that year yet. The year starts 01/Apr
' after the last sksunyear row, or in the year given on the command line (SKDATASETUP.EXE 2027 for 01/Apr/2027 -
' 31/Mar/2028).
Module SKDATASETUP
    Sub Main(ByVal Args As String())
        Dim S = File.ReadAllLines("jewellers.txt").Select(Function(L) Mid(Trim(L), 13)).ToArray()
        Dim Code = UCase(S(0)), Con = "Data Source=" & S(11) & ";User ID=sa;Password=" & S(12) & ";Initial Catalog="
        Dim Y = If(Args.Length > 0, CInt(Args(0)), Year(Sql(Con & Code & "MAIN", "select max(ToDate) from sksunyear")))
        Dim YC = Format(Y Mod 100, "00") & Format((Y + 1) Mod 100, "00")
        For Each Db In {Code & YC, Code & "BK" & YC}
            If Sql(Con & "master", "select count(*) from sysdatabases where name=@p0", Db) = 0 Then Sql(Con & "master", "create database [" & Db & "]")
            If Sql(Con & Db, "select count(*) from sysobjects where name='BControl'") > 0 Then Continue For
            For Each F In {"Year.sql", "YearRows.sql"}
                For Each Batch In Regex.Split(File.ReadAllText(F).Replace("$(YEARCONTROL)", YC), "^GO\r?$", RegexOptions.Multiline)
                    If Batch.Trim() <> "" Then Sql(Con & Db, Batch)
                Next
            Next
        Next
        If Sql(Con & Code & "MAIN", "select count(*) from sksunyear where FromDate=@p0", New Date(Y, 4, 1)) = 0 Then Sql(Con & Code & "MAIN", "insert into sksunyear(FromDate,ToDate,Active) values(@p0,@p1,'Y')", New Date(Y, 4, 1), New Date(Y + 1, 3, 31))
        Console.WriteLine("Year 01/Apr/" & Y & " set up: " & Code & YC & ", " & Code & "BK" & YC)
    End Sub

    ' Runs one statement with values @p0, @p1, ... on its own connection; returns the first value it gives.
    Function Sql(ByVal Con As String, ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        Using C As New SqlConnection(Con), Cmd As New SqlCommand(Text, C)
            For I = 0 To Values.Length - 1 : Cmd.Parameters.AddWithValue("@p" & I, Values(I)) : Next
            C.Open() : Return Cmd.ExecuteScalar()
        End Using
    End Function
End Module
