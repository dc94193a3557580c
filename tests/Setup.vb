Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test stands on: a settings folder as a user writes it (jewellers.txt for company TEST1 on the SQL
''' Server stand-in, year.txt, src/Art's pictures), the company's databases loaded afresh from src/Database, and, behind MainForm's licence
''' check (its Load handler is taken off before anything shows the form), what MainForm_Load does after that check.
''' </summary>
Public Module Setup
    Public ReadOnly Company As String = If(Environment.GetEnvironmentVariable("OBVARIO_COMPANY"), "TEST1")
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SQLPORT"), "14330")
    Public ReadOnly Root As String = FindRoot()
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "obvario-tests-" & Port)
    Private Started As Boolean

    Private Function FindRoot() As String
        Dim D = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(D, "src", "Database", "setup.sh")) : D = Path.GetDirectoryName(D.TrimEnd("/"c)) : End While
        Return D
    End Function

    Public Function ConStr(ByVal Db As String) As String
        Return "Data Source=127.0.0.1," & Port & ";Initial Catalog=" & Db & ";User ID=sa;Password=sa"
    End Function

    ''' <summary>Another workstation advances the counter Column of Table in Db in a transaction of its own and commits
    ''' it Seconds later; returns the number it took.</summary>
    Public Function OtherWorkstationTakes(ByVal Db As String, ByVal Table As String, ByVal Column As String, Optional ByVal Seconds As Integer = 3) As Decimal
        Dim Other As New SqlConnection(ConStr(Db)) : Other.Open()
        Dim T = Other.BeginTransaction()
        Call New SqlCommand("update " & Table & " set " & Column & "=isnull(" & Column & ",0)+1", Other, T).ExecuteNonQuery()
        OtherWorkstationTakes = CDec(New SqlCommand("select " & Column & " from " & Table, Other, T).ExecuteScalar())
        Call New Threading.Thread(Sub()
                                      Threading.Thread.Sleep(Seconds * 1000) : T.Commit() : Other.Close()
                                  End Sub).Start()
    End Function

    ''' <summary>Runs one test of this project again in a child test run with company Code and its own temp folder Tmp
    ''' (so its own settings folder), for a job that ends the program (End); returns what the run printed.</summary>
    Public Function Child(ByVal Test As String, ByVal Code As String, ByVal Tmp As String) As String
        If Directory.Exists(Tmp) Then Directory.Delete(Tmp, True)
        Directory.CreateDirectory(Tmp)
        Dim Run As New ProcessStartInfo("dotnet", "test """ & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OBVARIO.Tests.dll") & """ --filter FullyQualifiedName=OBVARIO.Tests." & Test) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Run.EnvironmentVariables("OBVARIO_COMPANY") = Code : Run.EnvironmentVariables("TMPDIR") = Tmp
        Dim P = Process.Start(Run), Output = P.StandardOutput.ReadToEndAsync(), Errors = P.StandardError.ReadToEndAsync()
        If Not P.WaitForExit(300000) Then P.Kill()
        Return Output.Result & Errors.Result
    End Function

    ''' <summary>Ends the programs a child run in Tmp started again as SKCurDir\OBVARIO.EXE; returns how many there were.</summary>
    Public Function EndRestarted(ByVal Tmp As String) As Integer
        Dim Restarted = Directory.GetDirectories("/proc").Where(Function(D) File.Exists(D & "/cmdline") AndAlso File.ReadAllText(D & "/cmdline").Contains(Tmp & "/" & Path.GetFileName(Folder) & "\OBVARIO.EXE")).Select(Function(D) Process.GetProcessById(CInt(Path.GetFileName(D)))).ToList()
        Restarted.ForEach(Sub(P) P.Kill())
        Return Restarted.Count
    End Function

    Public Sub Start()
        If Started Then Return
        Started = True
        Directory.CreateDirectory(Folder)
        For Each Art In Directory.GetFiles(Path.Combine(Root, "src", "Art")) : File.Copy(Art, Path.Combine(Folder, Path.GetFileName(Art)), True) : Next
        ' The program keeps itself in its settings folder too (FILE > LOGIN restarts SKCurDir\OBVARIO.EXE): the build output.
        For Each F In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory) : File.Copy(F, Path.Combine(Folder, Path.GetFileName(F)), True) : Next
        Dim Lines = Enumerable.Repeat("", 23).ToArray()
        Lines(0) = Company : Lines(1) = "TEST SERVICE SHOP" : Lines(11) = "127.0.0.1," & Port : Lines(12) = "sa"
        Lines(16) = "1" : Lines(19) = "30" : Lines(20) = "0" : Lines(21) = "0"
        File.WriteAllLines(Path.Combine(Folder, "jewellers.txt"), Lines.Select(Function(L) "Setting    :" & L))
        File.WriteAllLines(Path.Combine(Folder, "year.txt"), {"From Date  :01/Apr/2026", "To Date    :31/Mar/2027", "Setup file :"})
        Environment.CurrentDirectory = Folder
        Environment.SetEnvironmentVariable("SKID", "TESTNODE0001")
        ' As the README's start: Mono takes the folder of a program Shell starts as "<dir>\OBVARIO.EXE" to be <dir>'s parent.
        Environment.SetEnvironmentVariable("MONO_PATH", Folder)
        Dim P = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(Root, "src", "Database", "setup.sh") & """ " & Company) With {.UseShellExecute = False})
        P.WaitForExit()
        If P.ExitCode <> 0 Then Throw New Exception("setup.sh failed")
        Ui.Run(Sub()
                   Dim Main = OBVARIO.My.MyProject.Forms.MainForm
                   RemoveHandler Main.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), Main, GetType(OBVARIO.MainForm).GetMethod("mainform_Load", BindingFlags.NonPublic Or BindingFlags.Instance)), EventHandler)
                   conset.SKCurDir = CurDir()
                   conset.compcode = Company
                   conset.Node_Id = Mid(Environ("SKID"), Len(Environ("SKID")) - 3)
                   conset.consett(True)
                   conset.MenuVisible(Val(conset.UserCode))
                   Main.Picture1.Visible = False
                   Main.Show()
               End Sub)
    End Sub
End Module
