Imports System.Data.SqlClient
''' <summary>
''' Keeps one list of the Params table (Label1 names it, e.g. REMARKS for Params.Remarks): lists its
''' values and adds new ones, each with the next code from Code.ParamCode.
''' </summary>
Public Class frmarea

    ''' <summary>
    ''' The form opens as an MDI child of MainForm, which is shown first.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        MdiParent = MainForm
        MainForm.Show()
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see keys before its controls do.
    ''' </summary>
    Private Sub frmarea_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 800 : Me.Height = 600 : Me.Left = 0 : Me.Top = 0
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Label1's text names the Params column being kept. Setting it reloads the list with that
    ''' column's distinct non-empty values from rows not marked Active = N, sorted by name, then
    ''' clears and focuses the entry box.
    ''' </summary>
    Private Sub Label1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        Dim Rs As SqlDataReader
        LstValues.Items.Clear()
        Rs = SKDATA("Select distinct " & Trim(Label1.Text) & " Name from Params where isnull(" & Trim(Label1.Text) & ",'')<>'' and isnull(Active,'')<>'N' Order by Name", MainCon)
        While Rs.Read
            LstValues.Items.Add(Rs("Name"))
        End While
        Rs.Close()
        TxtValue.Text = ""
        TxtValue.Focus()
    End Sub

    Private Sub TxtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtValue.KeyDown
        If e.KeyCode = Keys.Enter Then CmdSave_Click(CmdSave, e)
        If e.KeyCode = Keys.Escape Then CmdExit_Click(CmdExit, e)
    End Sub

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Dim Rs As SqlDataReader
        Dim Cmd As SqlCommand
        If Trim(TxtValue.Text) = "" Then MsgBox("Invalid Input") : TxtValue.Focus() : Exit Sub
        Cmd = New SqlCommand("Select Code from Params where " & Trim(Label1.Text) & "=@Value", MainCon)
        Cmd.Parameters.AddWithValue("@Value", UCase(Trim(TxtValue.Text)))
        If MainCon.State <> ConnectionState.Closed Then MainCon.Close()
        MainCon.Open()
        Rs = Cmd.ExecuteReader
        If Rs.Read = True Then Rs.Close() : MsgBox("Already Exist") : TxtValue.Focus() : Exit Sub
        Rs.Close()
        SKCREATE("update code set ParamCode=isnull(Paramcode,0)+1", MainCon)
        Rs = SKDATA("select * from code", MainCon)
        If Rs.Read = True Then
            Cmd.CommandText = "Insert into Params(" & Trim(Label1.Text) & ",code) Values (@Value," & Val(Trim(Rs.Item("paramcode") & "")) & ")"
            Rs.Close()
            Cmd.ExecuteNonQuery()
        End If
        Label1_TextChanged(Label1, e)
    End Sub

    ''' <summary>
    ''' Exit minimizes the form instead of closing it, showing MainForm.Picture1 again before
    ''' ViewSet runs.
    ''' </summary>
    Private Sub CmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        MainForm.Picture1.Visible = True
        Me.WindowState = FormWindowState.Minimized
        MainForm.ViewSet()
    End Sub
End Class
