<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowse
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
        Me.splitt = New System.Windows.Forms.SplitContainer()
        Me.bHome = New System.Windows.Forms.Button()
        Me.WB = New System.Windows.Forms.WebBrowser()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlickerButton1 = New FlickerButton()
        CType(Me.splitt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitt.Panel1.SuspendLayout()
        Me.splitt.Panel2.SuspendLayout()
        Me.splitt.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitt
        '
        Me.splitt.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.splitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitt.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitt.IsSplitterFixed = True
        Me.splitt.Location = New System.Drawing.Point(0, 0)
        Me.splitt.Name = "splitt"
        Me.splitt.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitt.Panel1
        '
        Me.splitt.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.splitt.Panel1.Controls.Add(Me.FlickerButton1)
        Me.splitt.Panel1.Controls.Add(Me.Label1)
        Me.splitt.Panel1.Controls.Add(Me.bHome)
        '
        'splitt.Panel2
        '
        Me.splitt.Panel2.Controls.Add(Me.WB)
        Me.splitt.Size = New System.Drawing.Size(784, 561)
        Me.splitt.SplitterDistance = 40
        Me.splitt.TabIndex = 0
        '
        'bHome
        '
        Me.bHome.BackColor = System.Drawing.Color.Teal
        Me.bHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bHome.ForeColor = System.Drawing.Color.Cornsilk
        Me.bHome.Location = New System.Drawing.Point(631, 7)
        Me.bHome.Name = "bHome"
        Me.bHome.Size = New System.Drawing.Size(91, 23)
        Me.bHome.TabIndex = 0
        Me.bHome.Text = "Reset"
        Me.bHome.UseVisualStyleBackColor = False
        '
        'WB
        '
        Me.WB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WB.IsWebBrowserContextMenuEnabled = False
        Me.WB.Location = New System.Drawing.Point(0, 0)
        Me.WB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WB.Name = "WB"
        Me.WB.Size = New System.Drawing.Size(784, 517)
        Me.WB.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label1.Location = New System.Drawing.Point(264, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Patch Central"
        '
        'FlickerButton1
        '
        Me.FlickerButton1.BackColor = System.Drawing.Color.Crimson
        Me.FlickerButton1.BaseColor = System.Drawing.Color.White
        Me.FlickerButton1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.FlickerButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlickerButton1.FlickerColor = System.Drawing.Color.Yellow
        Me.FlickerButton1.ForeColor = System.Drawing.Color.White
        Me.FlickerButton1.Location = New System.Drawing.Point(748, 7)
        Me.FlickerButton1.Name = "FlickerButton1"
        Me.FlickerButton1.Size = New System.Drawing.Size(24, 24)
        Me.FlickerButton1.StateTimeout = 500
        Me.FlickerButton1.TabIndex = 27
        Me.FlickerButton1.Text = "X"
        Me.FlickerButton1.UseVisualStyleBackColor = False
        '
        'frmBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.splitt)
        Me.MaximumSize = New System.Drawing.Size(800, 1200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmBrowse"
        Me.Text = "Pulse2L Online Patch Central"
        Me.splitt.Panel1.ResumeLayout(False)
        Me.splitt.Panel1.PerformLayout()
        Me.splitt.Panel2.ResumeLayout(False)
        CType(Me.splitt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splitt As System.Windows.Forms.SplitContainer
    Friend WithEvents WB As System.Windows.Forms.WebBrowser
    Friend WithEvents bHome As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FlickerButton1 As FlickerButton
End Class
