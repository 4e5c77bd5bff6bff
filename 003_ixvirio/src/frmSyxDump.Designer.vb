<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSyxDump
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.syxlist = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPrepare = New System.Windows.Forms.Button()
        Me.xlog = New System.Windows.Forms.TextBox()
        Me.bnk = New System.Windows.Forms.NumericUpDown()
        Me.program = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.bnk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.program, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'syxlist
        '
        Me.syxlist.FormattingEnabled = True
        Me.syxlist.Location = New System.Drawing.Point(11, 11)
        Me.syxlist.Margin = New System.Windows.Forms.Padding(2)
        Me.syxlist.Name = "syxlist"
        Me.syxlist.Size = New System.Drawing.Size(219, 316)
        Me.syxlist.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.program)
        Me.GroupBox1.Controls.Add(Me.bnk)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.btnPrepare)
        Me.GroupBox1.Location = New System.Drawing.Point(268, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(129, 308)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(23, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 29)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Request"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(23, 76)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPrepare
        '
        Me.btnPrepare.Location = New System.Drawing.Point(23, 29)
        Me.btnPrepare.Name = "btnPrepare"
        Me.btnPrepare.Size = New System.Drawing.Size(90, 29)
        Me.btnPrepare.TabIndex = 0
        Me.btnPrepare.Text = "Prepare"
        Me.btnPrepare.UseVisualStyleBackColor = True
        '
        'xlog
        '
        Me.xlog.Location = New System.Drawing.Point(11, 359)
        Me.xlog.Multiline = True
        Me.xlog.Name = "xlog"
        Me.xlog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.xlog.Size = New System.Drawing.Size(386, 85)
        Me.xlog.TabIndex = 3
        '
        'bnk
        '
        Me.bnk.Location = New System.Drawing.Point(23, 171)
        Me.bnk.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.bnk.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.bnk.Name = "bnk"
        Me.bnk.Size = New System.Drawing.Size(29, 20)
        Me.bnk.TabIndex = 3
        Me.bnk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'program
        '
        Me.program.Location = New System.Drawing.Point(58, 171)
        Me.program.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.program.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.program.Name = "program"
        Me.program.Size = New System.Drawing.Size(55, 20)
        Me.program.TabIndex = 4
        Me.program.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(23, 206)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 29)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Request"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmSyxDump
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 467)
        Me.Controls.Add(Me.xlog)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.syxlist)
        Me.Name = "frmSyxDump"
        Me.Text = "frmSyxDump"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.bnk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.program, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents syxlist As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrepare As System.Windows.Forms.Button
    Friend WithEvents xlog As System.Windows.Forms.TextBox
    Friend WithEvents program As System.Windows.Forms.NumericUpDown
    Friend WithEvents bnk As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
