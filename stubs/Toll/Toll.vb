' STAND-IN for the car park's charging program, which cannot be had here: a window titled
' 收费窗口 with labelled boxes for plate, entry time, exit time, duration and fee and a 收费
' button, its values taken from the command line (PLATE FEE [ENTRY EXIT DURATION]) or typed in.
' It shows when 收费 was pressed and the last key it received. The launcher opens it at
' (100, 50) and then runs the program's own entry point in the same process, so that the
' Windows API stand-in finds its controls and its text is on the screen for recognition.
Public Class TollWindow
    Inherits Form

    Public ReadOnly boxes As New List(Of TextBox)
    Public WithEvents cmdsf As New Button With {.Text = "收费", .Location = New Point(130, 212), .Size = New Size(120, 36)}
    Public labstate As New Label With {.Location = New Point(10, 260), .Size = New Size(400, 24), .Text = ""}
    Private npress As Integer

    Public Sub New(ByVal args() As String)
        Text = "收费窗口"
        StartPosition = FormStartPosition.Manual
        Location = New Point(100, 50)
        ClientSize = New Size(400, 292)
        BackColor = Color.White
        KeyPreview = True
        Dim snames() As String = {"车牌号", "入场时间", "离场时间", "停车时长", "收费金额"}
        Dim svals() As String = {"苏A12345", Format(Now.AddHours(-2), "yyyy-MM-dd HH:mm:ss"), Format(Now, "yyyy-MM-dd HH:mm:ss"), "2时0分", "15"}
        If args.Length > 0 Then svals(0) = args(0)
        If args.Length > 1 Then svals(4) = args(1)
        For i As Integer = 2 To Math.Min(args.Length, 5) - 1
            svals(i - 1) = args(i)
        Next
        For i As Integer = 0 To 4
            Controls.Add(New Label With {.Text = snames(i), .Location = New Point(10, 14 + i * 40), .AutoSize = True})
            Dim t As New TextBox With {.Text = svals(i), .Location = New Point(130, 8 + i * 40), .Size = New Size(260, 34), .BorderStyle = BorderStyle.None, .Font = New Font("Droid Sans Fallback", 24, GraphicsUnit.Pixel)}
            boxes.Add(t)
            Controls.Add(t)
        Next
        Controls.Add(cmdsf)
        Controls.Add(labstate)
        ActiveControl = cmdsf
    End Sub

    Private Sub cmdsf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdsf.Click
        npress += 1
        labstate.Text = "收费已按下 " & npress & " 次 " & Format(Now, "HH:mm:ss")
    End Sub

    Private Sub TollWindow_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        labstate.Text = "收到按键 " & e.KeyCode.ToString & " " & Format(Now, "HH:mm:ss")
    End Sub
End Class

Module Launcher
    <STAThread()> Sub Main(ByVal args() As String)
        Dim f As New TollWindow(args)
        f.Show()
        Dim ep As Reflection.MethodInfo = GetType(Aldatro.Form1).Assembly.EntryPoint
        ep.Invoke(Nothing, If(ep.GetParameters.Length = 0, Nothing, New Object() {New String() {}}))
    End Sub
End Module
