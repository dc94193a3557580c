' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (not on this machine): the conversions the program calls,
' from screen pixels to twips (1440 twips an inch) at the screen's real resolution (96 dpi gives 15 twips a pixel).
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Private Function TwipsPerPixel(ByVal Horizontal As Boolean) As Double
            Try
                Using Screen = Drawing.Graphics.FromHwnd(IntPtr.Zero)
                    Return 1440 / If(Horizontal, Screen.DpiX, Screen.DpiY)
                End Using
            Catch ex As Exception
                Return 15
            End Try
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixel(True)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel(False)
        End Function
    End Module
End Namespace
