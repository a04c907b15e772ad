''' <summary>
''' Shows a message on a form that fades out and then closes itself. The constructor sets the text,
''' full opacity and a 30 ms timer interval, and Load starts the timer. Each tick lowers Opacity by
''' a step that depends on the current band: 0.003 above 0.75, 0.05 above 0.5, 0.02 above 0.25, and
''' 0.01 down to zero. The first band alone takes about 84 ticks. At zero the timer stops and the
''' form closes; clicking the label does the same early.
''' </summary>
Public Class frmFadeMsgBox

    Public Sub New(ByVal strMessage As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Label1.BackColor = Color.FromArgb(0, 0, 0, 0)
        Me.Label1.Text = strMessage

        Me.Opacity = 1.0
        Me.Timer1.Interval = 30
    End Sub

    Private Sub frmFadeMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Timer1.Start()
    End Sub

    ' this is the routine that makes it fade away
    Private Sub Timer1_Tick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Timer1.Tick

        If Me.Opacity <= 0 Then
            Me.Timer1.Stop()
            Me.Close()
            Exit Sub
        End If

        If Me.Opacity > 0.75 AndAlso Me.Opacity <= 1.0 Then
            Me.Opacity = Me.Opacity - 0.003
        ElseIf Me.Opacity > 0.5 AndAlso Me.Opacity <= 0.75 Then
            Me.Opacity = Me.Opacity - 0.05
        ElseIf Me.Opacity > 0.25 AndAlso Me.Opacity <= 0.5 Then
            Me.Opacity = Me.Opacity - 0.02
        ElseIf Me.Opacity > 0 AndAlso Me.Opacity <= 0.25 Then
            Me.Opacity = Me.Opacity - 0.01
        End If

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Timer1.Stop()
        Me.Close()
    End Sub
End Class
