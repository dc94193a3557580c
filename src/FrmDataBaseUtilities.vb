' Declares a Windows Forms dialog's controls and its private working state, and releases the
' designer's component container when the form is disposed. The controls are declared WithEvents,
' so handler methods can attach to their events with Handles clauses.
Imports System.io
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDataBaseUtilities
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call (disposing True) and only
            ' if the container was created; on the finalizer path, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form's Dispose still runs even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SKBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FrameInstall As System.Windows.Forms.Panel
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblTableName As System.Windows.Forms.Label
    Friend WithEvents LBLDATABASENAME As System.Windows.Forms.Label
    Friend WithEvents CmdInstall As System.Windows.Forms.Button
    Friend WithEvents imgFish As System.Windows.Forms.PictureBox
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioDay As System.Windows.Forms.RadioButton
    Friend WithEvents Radiodate As System.Windows.Forms.RadioButton
    Friend WithEvents LblProcessing As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents CmdBrowse As System.Windows.Forms.Button
    Friend WithEvents SKOpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' CboDatabase is declared as a ListView, so any code using it must call ListView members.
    ''' </summary>
    Friend WithEvents CboDatabase As System.Windows.Forms.ListView
    Friend WithEvents SKFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkDataSyncronize As System.Windows.Forms.CheckBox
    Friend WithEvents LblProcessCount As System.Windows.Forms.Label
    Friend WithEvents TxtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkOld As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Class-level Dim fields are Private to this form.
    ''' </summary>
    Dim adfun As Short
    Dim chk As Boolean
    Dim StrData As String
    Dim SKCount As Integer
    ''' <summary>
    ''' g is the only Public field here, so other classes can read and set it.
    ''' </summary>
    Public g As Short
    Dim R As Integer
    Dim CUSNO As Short
    Dim ad As Integer
    Dim SkCon As String
    Dim StrInsert As String
    Dim StrColumn As String
    Dim PStrInsert As String
    Dim PStrColumn As String
    Dim edno As Double
    Dim cuscode As Double
    Dim Ecuscode As Double
    ''' <summary>
    ''' An open SqlDataReader keeps its connection busy until it is closed.
    ''' </summary>
    Dim Rs As SqlClient.SqlDataReader
End Class
