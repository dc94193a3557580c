' Declares part of a Windows Forms class: disposal of its designer component container, its
' control fields, and form-level variables. The SqlClient and Crystal Reports namespaces are
' imported so their types can be named without qualification.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAcHeadMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit dispose, not on the finalizer path, and
            ' only if the container was created.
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
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents LstBranch As System.Windows.Forms.ListView
    Friend WithEvents CusFrame As System.Windows.Forms.GroupBox
    Friend WithEvents LstAlpha As System.Windows.Forms.ListView
    Friend WithEvents DtpLicDate6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpLicDate5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpLicDate4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpLicDate3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpLicDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpLicDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdTamil As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields start at zero or Nothing; the Short ones overflow above 32767.
    ''' </summary>
    Dim adfun As Short
    Public g As Short
    Dim R As Integer
    Dim CUSNO As Short
    Dim ad As Integer
    Dim ProjectC As Integer
    Dim SkCon As String
    Dim StrInsert As String
    Dim StrColumn As String
    Dim PStrInsert As String
    Dim PStrColumn As String
    Dim edno As Double
    Dim cuscode As Double
    Dim Ecuscode As Double
    Dim EdiBranch As Double
End Class
