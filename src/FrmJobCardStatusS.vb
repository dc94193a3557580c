' Declares a Windows Forms window built from two C1FlexGrid grids, date pickers, combo boxes, text
' boxes, labels, timers and a picture box, along with form-level fields that keep their values for
' as long as the form instance lives. The constructor creates and lays out the controls through
' InitializeComponent. Dispose releases the component container first and then hands off to the
' base form's own cleanup.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardStatusS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first so that every WithEvents control field exists before
    ''' any event handler or caller uses it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the component container
        ' throws an exception.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components is also Nothing when the form never created a container.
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
    ''' WithEvents lets methods hook these controls' events through Handles clauses; each field
    ''' holds Nothing until InitializeComponent assigns a control to it.
    ''' </summary>
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtpRDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpTranDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    ''' <summary>
    ''' Each timer raises its Tick event only while it is enabled, and the two timers run
    ''' independently of each other.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBookNo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtSNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents PhotoPicture As System.Windows.Forms.PictureBox

#Region "Initilasation"

    ''' <summary>
    ''' Dim at class level makes these fields Private; they start as False, 0 or Nothing until code
    ''' assigns them a value.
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
    ''' Both transaction fields stay Nothing until a transaction object is stored in them, so any
    ''' code that uses them needs one to have been begun first.
    ''' </summary>
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim EntMode As Integer
    Dim EReceiptNo As Long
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

#End Region

End Class
