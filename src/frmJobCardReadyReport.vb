' Declares the Windows Forms designer half of a form class: its components container, its
' event-wired control fields (combo boxes, text boxes, labels, group boxes, a flex grid and a
' timer) and the form-level state fields its methods share. The constructor runs
' InitializeComponent so the controls exist before any other code uses them. Dispose releases the
' components container before the base form cleans up.
Imports System.Data.SqlClient
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardReadyReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level state that lives as long as the form does. Each field starts at its type's
    ''' default (False, 0 or Nothing) until code assigns it.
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
    ''' Both variables are SqlTransaction references that stay Nothing until a transaction is
    ''' assigned to them.
    ''' </summary>
    Dim TRANS, MAINS As SqlClient.SqlTransaction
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

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the components
        ' throws. When disposing is False, the components container is left untouched.
        Try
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
    ''' WithEvents lets Handles clauses attach handlers, and assigning a new control to one of these
    ''' fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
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
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CboBranch As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents CboCashCounter As System.Windows.Forms.ComboBox
End Class
