''' <summary>
''' A form that opens a Telnet session to a fixed host through native ExtraPuTTY calls. Button1
''' shows a status message, then lets a 100 ms one-shot timer run Connect on a later message-loop
''' turn so the text can be painted first. Connect reads Check1 to pick the Display flag and reports
''' the integer result. Button9 connects at once and shows the raw result.
''' </summary>
Public Class Form1
    'for display help see on another application ExtraTelnet or on github
    Private Declare Function CloseConnexion Lib "ExtraPuTTY" (ByVal TragetName As String) As Integer
    ''' <summary>
    ''' Declare without a charset modifier marshals String arguments as ANSI.
    ''' </summary>
    Private Declare Function CloseAllConnexion Lib "ExtraPuTTY" () As Integer
    Private Declare Function SendRcvData Lib "ExtraPuTTY" (ByVal TragetName As String, ByVal Command As String, ByVal title As String, ByVal comment As String, ByVal capt As Long, ByVal data As String, ByVal Sizedata As Long, ByVal Settings As Long) As Integer
    'Connexion
    Private Declare Function Connexion Lib "ExtraPuTTY" (ByVal TragetName As String, ByVal Log As String, ByVal Pass As String, ByVal Display As Integer, ByVal proto As Long, ByVal rapport As Long) As Integer
    Private Declare Function WaitingMessage Lib "ExtraPuTTY" (ByVal TragetName As String, ByVal Message As String, ByVal title As String, ByVal comment As String, ByVal capt As Long) As Integer


    ' Add buttons and textbox from Toolbox 


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Text1.Text = "Waiting , connexion in progress"
        Timer1.Interval = 100
        ' Connect reads Check1.Checked at tick time, so the box is locked until the attempt ends.
        Check1.Enabled = False
        Timer1.Start()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first makes each click produce exactly one Connect call.
        Timer1.Stop()
        Connect()
        Check1.Enabled = True
    End Sub
    Private Sub Connect()
        Dim Logtarget As String
        Dim result As Integer
        Dim logname As String
        Dim passwd As String
        Dim Display As Boolean = Check1.Checked

        If Display = True Then
            Logtarget = "bbs.iscabbs.com"

            logname = "Guest"
            passwd = ""

            result = Connexion(Logtarget, logname, passwd, 1, 0, 0)

        Else
            ' The variables are swapped: passwd carries the host and Logtarget the empty password,
            ' so only Display (0) differs from the other branch.
            passwd = "bbs.iscabbs.com"

            logname = "Guest"
            Logtarget = ""

            result = Connexion(passwd, logname, Logtarget, 0, 0, 0)
        End If
        ' Any nonzero return counts as failure, and the code is appended to the message.
        If result <> 0 Then
            Text1.Text = "Failed to connect on Telnet target " & result
        Else
            Text1.Text = "Connexion establish with the target and login send"
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim result As Integer
        Dim Logtarget As String = "bbs.iscabbs.com"
        Dim logname As String = "Guest"
        Dim passwd As String = ""
        result = Connexion(Logtarget, logname, passwd, 1, 0, 0)

        MsgBox("result : " & result)
    End Sub
End Class
