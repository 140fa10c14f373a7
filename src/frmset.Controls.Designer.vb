<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tcustid As System.Windows.Forms.TextBox
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents tpaysvr As System.Windows.Forms.TextBox
    Friend WithEvents tlocalsvr As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comxfcj As System.Windows.Forms.ComboBox
    Friend WithEvents comyyms As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chktmq As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nummills As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents numport As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdsz2 As System.Windows.Forms.Button
    Friend WithEvents cmdsz As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numje As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdqrfs As System.Windows.Forms.Button
    Friend WithEvents tmousey As System.Windows.Forms.TextBox
    Friend WithEvents tmousex As System.Windows.Forms.TextBox
    Friend WithEvents comkjj As System.Windows.Forms.ComboBox
    Friend WithEvents labxy As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tmousey3 As System.Windows.Forms.TextBox
    Friend WithEvents tmousex3 As System.Windows.Forms.TextBox
    Friend WithEvents tmousey2 As System.Windows.Forms.TextBox
    Friend WithEvents tmousex2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tqz As System.Windows.Forms.TextBox
    Friend WithEvents thz As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkkey As System.Windows.Forms.CheckBox
    Friend WithEvents chktwo As System.Windows.Forms.CheckBox
    Friend WithEvents chkenter As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstczy As System.Windows.Forms.ListBox
    Friend WithEvents tczy As System.Windows.Forms.TextBox
    Friend WithEvents cmdaddczy As System.Windows.Forms.Button
    Friend WithEvents cmdsfbz As System.Windows.Forms.Button
    Friend WithEvents chkhotscan As System.Windows.Forms.CheckBox
    Friend WithEvents thotkey As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tmpy1 As System.Windows.Forms.TextBox
    Friend WithEvents tmpx1 As System.Windows.Forms.TextBox
    Friend WithEvents tmpy2 As System.Windows.Forms.TextBox
    Friend WithEvents tmpx2 As System.Windows.Forms.TextBox
    Friend WithEvents rdqr2 As System.Windows.Forms.CheckBox
    Friend WithEvents rdqr1 As System.Windows.Forms.CheckBox
    Friend WithEvents rdm2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdm1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkeclk As System.Windows.Forms.CheckBox
    Friend WithEvents thotkey2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class
