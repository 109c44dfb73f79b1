Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DisableFadersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeDNSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowLearntAdvertisementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowWebserverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllTo0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents status_dev_dns As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_dev_ip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_dev_img As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ShowLearntDevicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StreamTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisabledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StreamTypeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Destination0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowVERToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMTRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowShortAdvertisementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowShortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowCMSGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowAllMulticastGPIOToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DestinationsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UseVirtualDeviceSourcesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UseAdvertisedSourcesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents demotimer As Timer
    Friend WithEvents ViewToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ShowHideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HideAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As ToolStripSeparator
    Friend WithEvents SortDeviceListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ByNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ByIPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents showhide As ContextMenuStrip
    Friend WithEvents HideToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ShowLWRDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowLWCPToolStripMenuItem As ToolStripMenuItem

End Class
