' Provides a settings window whose control fields are declared here, many of them grouped as X/Y
' text box pairs for screen coordinates. While the window is open, holding Ctrl fills the X/Y pair
' that has keyboard focus with the current mouse position, so a point can be picked by hovering
' over it rather than typing it. Every key press also writes its key code to TextBox1. Closing the
' window disposes it and brings Form1 back to a visible, topmost, normal state.
Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are declared WithEvents, so Handles clauses can bind their events.
    ''' </summary>
    Friend WithEvents tlhje As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tmhje As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tmphei As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkmouscan As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tdzqkey As System.Windows.Forms.TextBox
    Friend WithEvents chkposwnd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' tsbx1/tsby1 and tsbx2/tsby2 act as two X/Y pairs, and KeyDown always writes both boxes of a
    ''' pair together.
    ''' </summary>
    Friend WithEvents tsby2 As System.Windows.Forms.TextBox
    Friend WithEvents tsbx2 As System.Windows.Forms.TextBox
    Friend WithEvents tsby1 As System.Windows.Forms.TextBox
    Friend WithEvents tsbx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tsbcode As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tdzqcode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ttksbx/ttksby and ttkqdx/ttkqdy form four more coordinate pairs that KeyDown fills the same
    ''' way.
    ''' </summary>
    Friend WithEvents ttksby2 As System.Windows.Forms.TextBox
    Friend WithEvents ttksbx2 As System.Windows.Forms.TextBox
    Friend WithEvents ttksby1 As System.Windows.Forms.TextBox
    Friend WithEvents ttksbx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ttkqdy2 As System.Windows.Forms.TextBox
    Friend WithEvents ttkqdx2 As System.Windows.Forms.TextBox
    Friend WithEvents ttkqdy1 As System.Windows.Forms.TextBox
    Friend WithEvents ttkqdx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' x1/y1 and x2/y2 are two further capture pairs handled in KeyDown.
    ''' </summary>
    Friend WithEvents y2 As System.Windows.Forms.TextBox
    Friend WithEvents x2 As System.Windows.Forms.TextBox
    Friend WithEvents y1 As System.Windows.Forms.TextBox
    Friend WithEvents x1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents numyz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdaddmd As System.Windows.Forms.Button
    Friend WithEvents txtmd As System.Windows.Forms.TextBox
    Friend WithEvents lstmd As System.Windows.Forms.ListBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents numtkyz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' tx1/ty1 and tx2/ty2 are the last two pairs checked in the KeyDown chain.
    ''' </summary>
    Friend WithEvents ty2 As System.Windows.Forms.TextBox
    Friend WithEvents tx2 As System.Windows.Forms.TextBox
    Friend WithEvents ty1 As System.Windows.Forms.TextBox
    Friend WithEvents tx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ttkcode As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tenid As System.Windows.Forms.TextBox
    Friend WithEvents chkctrl As System.Windows.Forms.CheckBox
    Friend WithEvents txtwndtxt As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmdmwnd As System.Windows.Forms.Button
    Friend WithEvents cmdget As System.Windows.Forms.Button
    Friend WithEvents tmy1 As System.Windows.Forms.TextBox
    Friend WithEvents tmx1 As System.Windows.Forms.TextBox

    Private Sub frmset_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors in the following lines are skipped, so Form1 is still restored even if Dispose
        ' raises an exception.
        On Error Resume Next
        Me.Dispose()
        ' Form1 is reached through its default instance, which is shown again, kept above other
        ' windows and taken out of minimized or maximized state.
        Form1.Visible = True
        Form1.TopMost = True
        Form1.WindowState = FormWindowState.Normal
    End Sub


    Private Sub frmset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Assigning the Keys value to a String gives its number, so pressing A shows "65". This
        ' runs before the Ctrl check, so every key press updates it.
        TextBox1.Text = e.KeyCode
        ' Without Ctrl nothing is captured. Pressing Ctrl by itself also sets e.Control, so
        ' pressing Ctrl alone is enough to capture.
        If e.Control = False Then Exit Sub
        ' Focus on either box of a pair selects that pair. Cursor.Position is in screen pixels,
        ' not relative to this form. For example, with tsby1 focused and the mouse at (300, 450),
        ' Ctrl writes "300" to tsbx1 and "450" to tsby1.
        If tmousex.Focused = True Or tmousey.Focused = True Then
            tmousex.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tmousey.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tmousex2.Focused = True Or tmousey2.Focused = True Then
            tmousex2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tmousey2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tmousex3.Focused = True Or tmousey3.Focused = True Then
            tmousex3.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tmousey3.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tmpx1.Focused = True Or tmpy1.Focused = True Then
            tmpx1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tmpy1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tmpx2.Focused = True Or tmpy2.Focused = True Then
            tmpx2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tmpy2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tsbx1.Focused = True Or tsby1.Focused = True Then
            tsbx1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tsby1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tsbx2.Focused = True Or tsby2.Focused = True Then
            tsbx2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            tsby2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf ttkqdx1.Focused = True Or ttkqdy1.Focused = True Then
            ttkqdx1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ttkqdy1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf ttkqdx2.Focused = True Or ttkqdy2.Focused = True Then
            ttkqdx2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ttkqdy2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf ttksbx1.Focused = True Or ttksby1.Focused = True Then
            ttksbx1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ttksby1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf ttksbx2.Focused = True Or ttksby2.Focused = True Then
            ttksbx2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ttksby2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf x1.Focused = True Or y1.Focused = True Then
            x1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            y1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf x2.Focused = True Or y2.Focused = True Then
            x2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            y2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tx1.Focused = True Or ty1.Focused = True Then
            tx1.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ty1.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        ElseIf tx2.Focused = True Or ty2.Focused = True Then
            tx2.Text = System.Windows.Forms.Cursor.Position.X.ToString
            ty2.Text = System.Windows.Forms.Cursor.Position.Y.ToString
        End If
    End Sub


End Class
