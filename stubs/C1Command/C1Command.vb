' Stand-in for the C1.Win.C1Command docking tab control (C1DockingTab, C1DockingTabPage) used by the
' PGPlot screen: a plain tab control and its pages.
Namespace C1.Win.C1Command
	Public Class C1DockingTab
		Inherits System.Windows.Forms.TabControl
	End Class

	Public Class C1DockingTabPage
		Inherits System.Windows.Forms.TabPage
	End Class
End Namespace
