<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrigger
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.msgEditor = New System.Windows.Forms.GroupBox()
        Me.pCC = New System.Windows.Forms.GroupBox()
        Me.cmbCC = New System.Windows.Forms.ComboBox()
        Me.pNote = New System.Windows.Forms.GroupBox()
        Me.cmbNote = New System.Windows.Forms.ComboBox()
        Me.panelMSB = New System.Windows.Forms.Panel()
        Me.lMSB = New System.Windows.Forms.Label()
        Me.dMSB = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbChannel = New System.Windows.Forms.ComboBox()
        Me.cmbMsg = New System.Windows.Forms.ComboBox()
        Me.btnLearn = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.msgEditor.SuspendLayout()
        Me.pCC.SuspendLayout()
        Me.pNote.SuspendLayout()
        Me.panelMSB.SuspendLayout()
        CType(Me.dMSB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(89, 250)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'msgEditor
        '
        Me.msgEditor.Controls.Add(Me.pCC)
        Me.msgEditor.Controls.Add(Me.pNote)
        Me.msgEditor.Controls.Add(Me.panelMSB)
        Me.msgEditor.Controls.Add(Me.Label5)
        Me.msgEditor.Controls.Add(Me.Label2)
        Me.msgEditor.Controls.Add(Me.Label1)
        Me.msgEditor.Controls.Add(Me.cmbChannel)
        Me.msgEditor.Controls.Add(Me.cmbMsg)
        Me.msgEditor.Controls.Add(Me.btnLearn)
        Me.msgEditor.Location = New System.Drawing.Point(12, 12)
        Me.msgEditor.Name = "msgEditor"
        Me.msgEditor.Size = New System.Drawing.Size(272, 231)
        Me.msgEditor.TabIndex = 2
        Me.msgEditor.TabStop = False
        Me.msgEditor.Text = "Midi Trigger Editor"
        '
        'pCC
        '
        Me.pCC.Controls.Add(Me.cmbCC)
        Me.pCC.Location = New System.Drawing.Point(6, 95)
        Me.pCC.Name = "pCC"
        Me.pCC.Size = New System.Drawing.Size(177, 52)
        Me.pCC.TabIndex = 15
        Me.pCC.TabStop = False
        Me.pCC.Text = "Controller"
        '
        'cmbCC
        '
        Me.cmbCC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCC.FormattingEnabled = True
        Me.cmbCC.Location = New System.Drawing.Point(6, 21)
        Me.cmbCC.MaxDropDownItems = 16
        Me.cmbCC.Name = "cmbCC"
        Me.cmbCC.Size = New System.Drawing.Size(165, 21)
        Me.cmbCC.TabIndex = 14
        '
        'pNote
        '
        Me.pNote.Controls.Add(Me.cmbNote)
        Me.pNote.Location = New System.Drawing.Point(26, 95)
        Me.pNote.Name = "pNote"
        Me.pNote.Size = New System.Drawing.Size(142, 52)
        Me.pNote.TabIndex = 14
        Me.pNote.TabStop = False
        Me.pNote.Text = "Note"
        '
        'cmbNote
        '
        Me.cmbNote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNote.FormattingEnabled = True
        Me.cmbNote.Location = New System.Drawing.Point(6, 20)
        Me.cmbNote.Name = "cmbNote"
        Me.cmbNote.Size = New System.Drawing.Size(130, 21)
        Me.cmbNote.TabIndex = 14
        '
        'panelMSB
        '
        Me.panelMSB.Controls.Add(Me.lMSB)
        Me.panelMSB.Controls.Add(Me.dMSB)
        Me.panelMSB.Location = New System.Drawing.Point(26, 97)
        Me.panelMSB.Name = "panelMSB"
        Me.panelMSB.Size = New System.Drawing.Size(52, 50)
        Me.panelMSB.TabIndex = 10
        '
        'lMSB
        '
        Me.lMSB.AutoSize = True
        Me.lMSB.Location = New System.Drawing.Point(-1, 7)
        Me.lMSB.Name = "lMSB"
        Me.lMSB.Size = New System.Drawing.Size(37, 17)
        Me.lMSB.TabIndex = 7
        Me.lMSB.Text = "MSB"
        '
        'dMSB
        '
        Me.dMSB.Location = New System.Drawing.Point(2, 21)
        Me.dMSB.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.dMSB.Name = "dMSB"
        Me.dMSB.Size = New System.Drawing.Size(43, 22)
        Me.dMSB.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Message"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "LSB"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "on"
        '
        'cmbChannel
        '
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.FormattingEnabled = True
        Me.cmbChannel.Location = New System.Drawing.Point(86, 65)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.Size = New System.Drawing.Size(131, 24)
        Me.cmbChannel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbChannel, "Trigger Message Channel")
        '
        'cmbMsg
        '
        Me.cmbMsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMsg.FormattingEnabled = True
        Me.cmbMsg.Location = New System.Drawing.Point(86, 30)
        Me.cmbMsg.Name = "cmbMsg"
        Me.cmbMsg.Size = New System.Drawing.Size(132, 24)
        Me.cmbMsg.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbMsg, "Trigger Message Type")
        '
        'btnLearn
        '
        Me.btnLearn.Location = New System.Drawing.Point(12, 164)
        Me.btnLearn.Name = "btnLearn"
        Me.btnLearn.Size = New System.Drawing.Size(192, 29)
        Me.btnLearn.TabIndex = 0
        Me.btnLearn.Text = "<<MIDI LEARN>>"
        Me.ToolTip1.SetToolTip(Me.btnLearn, "Learn Trigger Message from Midi Input")
        Me.btnLearn.UseVisualStyleBackColor = True
        '
        'frmTrigger
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(300, 301)
        Me.Controls.Add(Me.msgEditor)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrigger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Midi Trigger Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.msgEditor.ResumeLayout(False)
        Me.msgEditor.PerformLayout()
        Me.pCC.ResumeLayout(False)
        Me.pNote.ResumeLayout(False)
        Me.panelMSB.ResumeLayout(False)
        Me.panelMSB.PerformLayout()
        CType(Me.dMSB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents msgEditor As System.Windows.Forms.GroupBox
    Friend WithEvents pCC As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCC As System.Windows.Forms.ComboBox
    Friend WithEvents pNote As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNote As System.Windows.Forms.ComboBox
    Friend WithEvents panelMSB As System.Windows.Forms.Panel
    Friend WithEvents lMSB As System.Windows.Forms.Label
    Friend WithEvents dMSB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbChannel As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMsg As System.Windows.Forms.ComboBox
    Friend WithEvents btnLearn As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
