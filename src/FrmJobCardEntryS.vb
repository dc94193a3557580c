' Declares part of a Windows Forms form: a disposal override that releases the component
' container, the form's controls held as event-bound fields, and form-level state fields shared
' with the rest of the class. The constructor does one thing, which is to call
' InitializeComponent.
Imports System.Data.SqlClient
Imports System.Management

Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit dispose (disposing True) when it
            ' exists; a finalizer-driven call (disposing False) leaves managed components alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still disposes even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and Friend
    ''' makes them reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SKOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TxtPictPath As System.Windows.Forms.TextBox
    Friend WithEvents PhotoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents PhotoPicture1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtBookNoV As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtSNoV As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtCellV As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtNameV As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtModelV As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkPreDefinedPaper As System.Windows.Forms.CheckBox
    Friend WithEvents TxtFiness As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtFineV As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CboImport As System.Windows.Forms.ComboBox
    Friend WithEvents CboModel1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' None of these fields has an initializer, so each starts at its type default (False, 0, or
    ''' Nothing for strings) until other code sets it.
    ''' </summary>
    Dim addressShow As Boolean
    Dim GiftCoupon As Boolean
    Dim YearNo As String
    Dim FineNess As String
    Dim RecTotal As Double
    Dim Ecuscode As Double
    Dim RowSet As Integer
    Dim R As Integer
    Dim CurRow As Integer
    Dim b As String
    Dim SkChk As Boolean
    Dim DefaultWt As Double
    Dim StrColumn As String
    Dim StrInsert As String
    ''' <summary>
    ''' Storing the transactions on the form lets one outlive a single method call; both are Nothing
    ''' until assigned.
    ''' </summary>
    Dim TRANS As SqlTransaction
    Dim MAINS As SqlTransaction
    Dim EntMode As Integer
    Dim EReceiptNo As Long
    Dim EBillNo As String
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
    ''' DebuggerNonUserCode marks the constructor as non-user code, so the debugger steps over it by
    ''' default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
