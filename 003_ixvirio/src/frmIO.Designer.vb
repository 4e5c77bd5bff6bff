<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbIn1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbOut1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbChannel = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbIn2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbOut2 = New System.Windows.Forms.ComboBox()
        Me.cbxIn2 = New System.Windows.Forms.CheckBox()
        Me.cbxOut2 = New System.Windows.Forms.CheckBox()
        Me.cbxThru1 = New System.Windows.Forms.CheckBox()
        Me.cbxThru2 = New System.Windows.Forms.CheckBox()
        Me.cbxClock = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Pulse 2 In"
        '
        'cmbIn1
        '
        Me.cmbIn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIn1.Location = New System.Drawing.Point(128, 16)
        Me.cmbIn1.Name = "cmbIn1"
        Me.cmbIn1.Size = New System.Drawing.Size(220, 21)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "Pulse 2 Out"
        '
        'cmbOut1
        '
        Me.cmbOut1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOut1.Location = New System.Drawing.Point(128, 46)
        Me.cmbOut1.Name = "cmbOut1"
        Me.cmbOut1.Size = New System.Drawing.Size(220, 21)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        Me.Label3.Text = "Pulse 2 Channel"
        '
        'cmbChannel
        '
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.Location = New System.Drawing.Point(128, 76)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.Size = New System.Drawing.Size(220, 21)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        Me.Label4.Text = "Input 2"
        '
        'cmbIn2
        '
        Me.cmbIn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIn2.Location = New System.Drawing.Point(128, 106)
        Me.cmbIn2.Name = "cmbIn2"
        Me.cmbIn2.Size = New System.Drawing.Size(220, 21)
        Me.cbxIn2.Location = New System.Drawing.Point(360, 106)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 18)
        Me.Label5.Text = "Output 2"
        '
        'cmbOut2
        '
        Me.cmbOut2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOut2.Location = New System.Drawing.Point(128, 136)
        Me.cmbOut2.Name = "cmbOut2"
        Me.cmbOut2.Size = New System.Drawing.Size(220, 21)
        Me.cbxOut2.Location = New System.Drawing.Point(360, 136)
        '
        'cbxIn2
        '
        Me.cbxIn2.AutoSize = True
        Me.cbxIn2.Name = "cbxIn2"
        Me.cbxIn2.Text = "Enabled"
        '
        'cbxOut2
        '
        Me.cbxOut2.AutoSize = True
        Me.cbxOut2.Name = "cbxOut2"
        Me.cbxOut2.Text = "Enabled"
        '
        'cbxThru1
        '
        Me.cbxThru1.AutoSize = True
        Me.cbxThru1.Name = "cbxThru1"
        Me.cbxThru1.Text = "Thru Input 1 to Output 1"
        Me.cbxThru1.Location = New System.Drawing.Point(128, 166)
        '
        'cbxThru2
        '
        Me.cbxThru2.AutoSize = True
        Me.cbxThru2.Name = "cbxThru2"
        Me.cbxThru2.Text = "Thru Input 1 to Output 2"
        Me.cbxThru2.Location = New System.Drawing.Point(128, 192)
        '
        'cbxClock
        '
        Me.cbxClock.AutoSize = True
        Me.cbxClock.Name = "cbxClock"
        Me.cbxClock.Text = "Send MIDI Clock of Input 2"
        Me.cbxClock.Location = New System.Drawing.Point(128, 218)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(188, 254)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 26)
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(278, 254)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 26)
        Me.Cancel_Button.Text = "Cancel"
        '
        'frmIO
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 294)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbIn1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbOut1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbChannel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbIn2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbOut2)
        Me.Controls.Add(Me.cbxIn2)
        Me.Controls.Add(Me.cbxOut2)
        Me.Controls.Add(Me.cbxThru1)
        Me.Controls.Add(Me.cbxThru2)
        Me.Controls.Add(Me.cbxClock)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Midi Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbIn1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbOut1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbIn2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbOut2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxIn2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxOut2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxThru1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxThru2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxClock As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
