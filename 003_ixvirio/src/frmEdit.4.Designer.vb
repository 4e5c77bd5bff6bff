Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents arpg_5 As WelneMex.aKnob
    Friend WithEvents arpd_5 As WelneMex.aKnob
    Friend WithEvents arp_5 As WelneMex.aKnob
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents arpg_4 As WelneMex.aKnob
    Friend WithEvents arpd_4 As WelneMex.aKnob
    Friend WithEvents arp_4 As WelneMex.aKnob
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents arpg_3 As WelneMex.aKnob
    Friend WithEvents arpd_3 As WelneMex.aKnob
    Friend WithEvents arp_3 As WelneMex.aKnob
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents arpg_2 As WelneMex.aKnob
    Friend WithEvents arpd_2 As WelneMex.aKnob
    Friend WithEvents arp_2 As WelneMex.aKnob
    Friend WithEvents arpRange As WelneMex.aKnob
    Friend WithEvents arpLen As WelneMex.aKnob
    Friend WithEvents arpDelay As WelneMex.aKnob
    Friend WithEvents arpSwing As WelneMex.aKnob
    Friend WithEvents arpMode As WelneMex.aKnob
    Friend WithEvents arpClock As WelneMex.aKnob
    Friend WithEvents arpTempo As WelneMex.aKnob
    Friend WithEvents arpAccent As WelneMex.aKnob
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents arpDuration As WelneMex.aKnob
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAccent As System.Windows.Forms.Button
    Friend WithEvents AKnob1 As WelneMex.aKnob
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents unison As WelneMex.aKnob
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel41 As System.Windows.Forms.Panel
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents BendDown As WelneMex.aKnob
    Friend WithEvents BendUp As WelneMex.aKnob
    Friend WithEvents o2fade As WelneMex.aKnob
    Friend WithEvents o1Fade As WelneMex.aKnob
    Friend WithEvents JustPanel As System.Windows.Forms.Panel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents section2 As System.Windows.Forms.Panel
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents btnOk As ixvirio.FlickerButton
    Friend WithEvents rMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UseAdvancedRandomizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreInitialzePatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTuneOscilllatorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PITCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGAmpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GLIDEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODMATRIXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
