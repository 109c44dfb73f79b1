Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RandomLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepStereoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ALLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOLOWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOCLIPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOWToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOLOWToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLIPToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOCLIPToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeterModeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomStereoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomLeftToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomRightToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepStereoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepLeftToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepRightToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOWToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOLOWToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLIPToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NOCLIPToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeterModeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomStereoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomLeftToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RandomRightToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepStereoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepLeftToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SweepRightToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DestinationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToSourcesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllFromSourcesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllStereoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllMonoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VmixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllVmixersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableFadersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisVmixerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
