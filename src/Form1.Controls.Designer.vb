<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tcph As System.Windows.Forms.TextBox
    Friend WithEvents ttcsj As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsfje As System.Windows.Forms.TextBox
    Friend WithEvents labsfje As System.Windows.Forms.Label
    Friend WithEvents tbar As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents toutsj As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents toutinsj As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents port1 As System.IO.Ports.SerialPort
    Friend WithEvents data1 As System.Windows.Forms.DataGridView
    Friend WithEvents cph As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents insj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outsj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tcsj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sfje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zffs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dy As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents labts As System.Windows.Forms.Label
    Friend WithEvents labcon As System.Windows.Forms.Label
    Friend WithEvents Timerwin As System.Windows.Forms.Timer
    Friend WithEvents labsj As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents data2 As System.Windows.Forms.DataGridView
    Friend WithEvents labsp As System.Windows.Forms.Label
    Friend WithEvents comsp As System.Windows.Forms.ComboBox
    Friend WithEvents tfkr As System.Windows.Forms.TextBox
    Friend WithEvents lfkr As System.Windows.Forms.Label
    Friend WithEvents tbz As System.Windows.Forms.TextBox
    Friend WithEvents lbz As System.Windows.Forms.Label
    Friend WithEvents SPMC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SFJE2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SKR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZFFS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FKR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Timerfrwj As System.Windows.Forms.Timer
    Friend WithEvents cmdsz As System.Windows.Forms.Button
    Friend WithEvents cmdopen As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents labxy As System.Windows.Forms.Label
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents piccttx As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdcx As System.Windows.Forms.Button
    Friend WithEvents comczy As System.Windows.Forms.ComboBox
    Friend WithEvents labaddje As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents labwx As System.Windows.Forms.Label
    Friend WithEvents txtwx As System.Windows.Forms.TextBox
    Friend WithEvents txtzfb As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents kssj1 As System.Windows.Forms.TextBox
    Friend WithEvents jssj1 As System.Windows.Forms.TextBox
    Friend WithEvents chkmse As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tShotkey As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents commd As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
