' Declares the designer-managed half of a Windows Forms screen for job card details. Its controls
' include combo boxes for IMEI number, staff, brand, model, complaints, remarks, branch, project
' and cash counter, text boxes for advance and estimated amount, a warranty check box, a grid and
' two timers. The constructor builds them through InitializeComponent, and Dispose releases the
' container they register with. Class-level fields hold form-wide state, such as two SQL
' transaction references and entry values, and each keeps its type's default until assigned.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardDeliveredReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because the WithEvents
    ''' fields stay Nothing until it creates them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose itself even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents ChkWarranty As CheckBox

    Dim addressShow As Boolean
    Dim GiftCoupon As Boolean
    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this form.
    ''' </summary>
    Dim YearNo As String, RecTotal As Double, Ecuscode As Double, RowSet As Integer, R As Integer, b As String
    Dim SkChk As Boolean
    Dim DefaultWt As Double, StrColumn As String, StrInsert As String

    ''' <summary>
    ''' Both transaction fields are Nothing until assigned, so using them first needs a Nothing
    ''' check.
    ''' </summary>
    Dim TRANS As SqlClient.SqlTransaction, MAINS As SqlClient.SqlTransaction

    'TRANSACTION VEARIBLE
    Dim EntMode As Integer, EReceiptNo As Long, EYearNo As String, ERefNo As Double, hCap As Integer
    Dim VehUpStaff As Double, PictSavname As String, DataFind As Boolean, RateCode As Integer, Travelsphone As String
    Dim CustomerMobile As String
    Dim Newentry As Boolean
End Class
