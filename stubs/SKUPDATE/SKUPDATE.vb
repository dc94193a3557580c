' Stand-in for SKUPDATE.Exe, the maker's updater that MainForm's update links run from the program's folder (with ""
' offline, "ONLINE" online) before they start the program again: there is no update source here, so it updates
' nothing, says so (on standard error) with the argument it was given, and exits 0.
Module SKUPDATE
    Function Main(ByVal Args As String()) As Integer
        Console.Error.WriteLine("SKUPDATE stand-in: argument """ & String.Join(" ", Args) & """: no update source here, nothing updated")
        Return 0
    End Function
End Module
