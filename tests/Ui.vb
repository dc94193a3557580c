Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop (VB's default form instances belong to
''' the thread that makes them), types keys and clicks through the controls' own events, and answers
''' the message boxes the code shows (MsgBox and its own FrmMsgBox), keeping their text.
''' </summary>
Public Module Ui
    Private Host As Control
    Private WithEvents Answerer As System.Windows.Forms.Timer
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button the next message boxes get: Yes/OK unless a test says otherwise.</summary>
    Public Reply As DialogResult = DialogResult.Yes

    Public Sub Run(ByVal Act As Action)
        If Host Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim T As New Thread(Sub()
                                    Host = New Control() : Host.CreateControl()
                                    Answerer = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                    Ready.Set()
                                    Application.Run()
                                End Sub)
            T.IsBackground = True : T.SetApartmentState(ApartmentState.STA) : T.Start()
            Ready.WaitOne()
            ' The loop ends before the run unloads, so no paint is cut off while finalizers free its fonts (libgdiplus aborts on that).
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 Host.BeginInvoke(New Action(AddressOf Application.ExitThread)) : T.Join(10000)
                                                             End Sub
        End If
        Host.Invoke(Act)
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim M = TryCast(F, OBVARIO.FrmMsgBox)
            If M IsNot Nothing AndAlso M.Visible AndAlso Not M.PanelInpuBox.Visible Then Messages.Add(conset.MsgMessage) : Click(If(Not M.PanelYesNo.Visible, M.cmdOk, If(Reply = DialogResult.No, M.CmdNo, M.CmdYes)))
            If F.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim Text = F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(Text Is Nothing, F.Text, CStr(Text.GetValue(F))))
            Dim Buttons = F.Controls.OfType(Of Button)().ToList()
            Dim B = Buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = Reply.ToString() OrElse x.DialogResult = Reply OrElse (Reply = DialogResult.Yes AndAlso x.DialogResult = DialogResult.OK))
            If B Is Nothing Then B = Buttons.First()
            B.PerformClick()
        Next
    End Sub

    ''' <summary>Raises KeyDown (and KeyPress for a character key) on the control, as a key press does.</summary>
    Public Sub Key(ByVal Ctl As Control, ByVal K As Keys)
        Raise(Ctl, "OnKeyDown", New KeyEventArgs(K))
        If K = Keys.Enter Then Raise(Ctl, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Public Sub Click(ByVal Ctl As Object)
        Raise(Ctl, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Raise(ByVal Ctl As Object, ByVal Name As String, ByVal E As EventArgs)
        Ctl.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {E.GetType()}, Nothing).Invoke(Ctl, {E})
    End Sub

    ''' <summary>The first row of a query on a fresh connection to the database named, as a dictionary.</summary>
    Public Function Row(ByVal Db As String, ByVal Sql As String) As Dictionary(Of String, Object)
        Using Con As New SqlConnection(Setup.ConStr(Db)), Cmd As New SqlCommand(Sql, Con)
            Con.Open()
            Using R = Cmd.ExecuteReader()
                If Not R.Read() Then Return Nothing
                Dim D As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For I = 0 To R.FieldCount - 1 : D(R.GetName(I)) = R(I) : Next
                Return D
            End Using
        End Using
    End Function
End Module
