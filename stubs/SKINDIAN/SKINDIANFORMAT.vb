' Stand-in for the SKINDIAN licence component. It always refuses: SKPerMision leaves RetComP = "DEMO",
' the program's own word for unlicensed. There is no way to make it say otherwise.
Namespace SKINDIAN
    Public Class SKINDIANFORMAT
        Public ReadOnly Property RetComP As String = "DEMO"

        Public Sub SKPerMision(ByVal Code As String)
        End Sub
    End Class
End Namespace
