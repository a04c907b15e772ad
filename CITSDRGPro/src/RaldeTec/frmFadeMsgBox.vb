' Shows a message that stays almost fully opaque for a few seconds, then fades faster and closes
' itself; the 30 ms timer started on Load drives the fade, and clicking the message closes the
' form at once.
Namespace RaldeTec
Public Class frmFadeMsgBox

    Public Sub New(ByVal strMessage As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Label1.BackColor = Color.FromArgb(0, 0, 0, 0)
        Label1.Text = strMessage
        Me.Opacity = 100 / 100
        Timer1.Interval = 30
    End Sub

    Private Sub frmFadeMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped before closing so no further tick runs against a closed form.
        If Me.Opacity <= 0 Then
            Timer1.Stop()
            Me.Close()
        ElseIf (Me.Opacity > 75 / 100) AndAlso (Me.Opacity <= 100 / 100) Then
            ' From 1.0 to 0.75 each tick removes only 0.003, about 84 ticks or roughly 2.5 seconds
            ' at 30 ms, so the message lingers before the quicker steps below.
            Me.Opacity = Me.Opacity - (0.3 / 100)
        ElseIf (Me.Opacity > 50 / 100) AndAlso (Me.Opacity <= 75 / 100) Then
            Me.Opacity = Me.Opacity - (5 / 100)
        ElseIf (Me.Opacity > 25 / 100) AndAlso (Me.Opacity <= 50 / 100) Then
            Me.Opacity = Me.Opacity - (2 / 100)
        ElseIf (Me.Opacity > 0 / 100) AndAlso (Me.Opacity <= 25 / 100) Then
            Me.Opacity = Me.Opacity - (1 / 100)
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Timer1.Stop()
        Me.Close()
    End Sub

End Class
End Namespace
