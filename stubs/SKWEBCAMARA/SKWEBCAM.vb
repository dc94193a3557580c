' Stand-in for the SKWEBCAMARA webcam component. SKWeb hands a capture window's message on in the original;
' here there is no camera, so a "save frame to file" call writes a blank placeholder picture to the file named.
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace SKWEBCAMARA
    Public Class SKWEBCAM
        Public Sub SKWeb(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String)
            Using Picture As New Bitmap(320, 240), Canvas = Graphics.FromImage(Picture), Out As New IO.FileStream(lParam, IO.FileMode.Create)
                Canvas.Clear(Color.White)
                Picture.Save(Out, ImageFormat.Jpeg)
            End Using
        End Sub
    End Class
End Namespace
