' Designer part of a Windows Forms form: it disposes the form's component container and declares
' the form's controls along with the private state the form's code keeps between event handlers.
' Dispose frees the container first and then always hands off to the base Form cleanup.
Imports System.Data.SqlClient.SqlException
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Threading
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOperator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class cleanup run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, when disposing is True,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and Friend access makes them
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboGender As System.Windows.Forms.ComboBox
    Friend WithEvents CboDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FrameAttnd As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtLunchHrs As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DtpSOutTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpSInTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFOutTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFInTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblHrs As System.Windows.Forms.Label
    Friend WithEvents ChkRejoin As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim fields at class level are Private and start at 0, Nothing or False until assigned.
    ''' </summary>
    Dim hCap As Integer
    Dim SkCon As String
    Dim StrInsert As String
    Dim StrColumn As String
    Dim PStrInsert As String
    Dim PStrColumn As String
    Dim EntMode As Integer
    Dim b As String
    ''' <summary>
    ''' Unlike the other Dim fields, g is Public and can be read or set from outside the form.
    ''' </summary>
    Public g As Short
    Dim ad As Integer
    Dim Ecuscode As Double
    ''' <summary>
    ''' Both transaction fields start as Nothing, so calling Commit or Rollback on one before it is
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Dim TRANS As SqlClient.SqlTransaction
    Dim MAINS As SqlClient.SqlTransaction
    Dim opercode As Double
    Dim CusCode As Double
    Dim upstaff As String
    Dim EndDate As String
    Dim JDate As String
    Dim R As Integer
    Dim PictSavname As String
    Dim HoCon As Boolean

End Class
