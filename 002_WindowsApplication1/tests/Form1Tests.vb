<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartOpensForm1AsTheMainForm()
        Dim shown As Form1 = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                shown = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f.Visible)
                If shown IsNot Nothing Then
                    timer.Stop()
                    shown.Close()
                End If
            End Sub
        timer.Start()
        ' Main returns once its main form is closed.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Assert.NotNull(shown)
    End Sub
End Class

Public Class Form1Tests
    Implements IDisposable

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

    <Fact>
    Public Sub Button9ShowsTheResult()
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot Form1)
                If box IsNot Nothing Then
                    timer.Stop()
                    text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.Controls.OfType(Of Button)().First().PerformClick()
                End If
            End Sub
        timer.Start()
        form.Button9.PerformClick()
        Assert.Equal("result : 0", text)
    End Sub
End Class
