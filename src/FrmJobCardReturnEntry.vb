' Declares a Windows Forms form as a partial class: the controls it hosts, form-level fields its
' other members share, its disposal and its constructor. The constructor calls InitializeComponent
' before the form is used, and Dispose releases the designer's component container before the base
' form is torn down.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization;
            ' the null check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal frees the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other members attach handlers to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A C1FlexGrid grid control from the C1 library.
    ''' </summary>
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents SkTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Form-level state keeps its value for the life of the form instance and starts at the type
    ''' default: False, 0 or Nothing.
    ''' </summary>
    Dim addressShow As Boolean
    Dim GiftCoupon As Boolean
    Dim YearNo As String
    Dim RecTotal As Double
    Dim Ecuscode As Double
    Dim RowSet As Integer
    Dim R As Integer
    Dim b As String
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    Dim StrColumn As String
    Dim StrInsert As String
    ''' <summary>
    ''' Both transactions are Nothing until assigned, so check them before calling Commit or
    ''' Rollback.
    ''' </summary>
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim EntMode As Integer
    ''' <summary>
    ''' Int64 holds values beyond the Integer range.
    ''' </summary>
    Dim EReceiptNo As Int64
    Dim EYearNo As String
    Dim ERefNo As Double
    Dim hCap As Integer
    Dim VehUpStaff As Double
    Dim PictSavname As String

    Dim DataFind As Boolean

    Dim RateCode As Integer
    Dim Travelsphone As String
    Dim CustomerMobile As String
    Dim Newentry As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
