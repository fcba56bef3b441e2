<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    ''' <summary>Once a form that fits is open, hands it to act on the message loop; returns the timer that looks.</summary>
    Friend Shared Function WhenShown(fits As Func(Of Form, Boolean), act As Action(Of Form)) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim found As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(fits)
                If found IsNot Nothing Then
                    timer.Stop()
                    act(found)
                End If
            End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub StartOpensForm1AsTheMainForm()
        Dim shown As Form = Nothing
        WhenShown(Function(f) TypeOf f Is Form1 AndAlso f.Visible,
            Sub(f)
                shown = f
                f.Close()
            End Sub)
        ' Main returns once its main form is closed.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Assert.NotNull(shown)
    End Sub
End Class

Public Class Form1Tests
    Implements IDisposable

    Private Const Waiting As String = "Waiting , connexion in progress"
    Private ReadOnly peer As New TelnetPeer()
    Private ReadOnly form As New Form1()

    Public Sub New()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        peer.Dispose()
    End Sub

    ''' <summary>Runs the message loop until Timer1 has made Form1 connect, and returns Text1.</summary>
    Private Function TextOnceConnected() As String
        Dim deadline As DateTime = DateTime.Now.AddSeconds(15)
        While form.Text1.Text = Waiting AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return form.Text1.Text
    End Function

    <Fact>
    Public Sub Button1ConnectsAsGuestOnTimer1()
        form.Check1.Checked = True
        form.Button1.PerformClick()
        Assert.Equal(Waiting, form.Text1.Text)
        Assert.False(form.Check1.Enabled)
        Assert.Equal("Connexion establish with the target and login send", TextOnceConnected())
        Assert.True(form.Check1.Enabled)
        Assert.True(peer.LoggedIn.Wait(5000))
        Assert.Equal("Guest", peer.Login)
    End Sub

    <Fact>
    Public Sub Button1ReportsTheFailureWhenNoServerAnswers()
        peer.Dispose()
        form.Button1.PerformClick()
        Assert.Equal("Failed to connect on Telnet target -2", TextOnceConnected())
    End Sub

    <Fact>
    Public Sub Button9ShowsTheResult()
        Dim text As String = Nothing
        Dim timer As Timer = StartTests.WhenShown(Function(f) TypeOf f IsNot Form1,
            Sub(box)
                text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                box.Controls.OfType(Of Button)().First().PerformClick()
            End Sub)
        form.Button9.PerformClick()
        timer.Stop()
        Assert.Equal("result : 0", text)
    End Sub
End Class
