' Stand-in for the C1Sizer layout container: a plain panel that keeps its controls where the designer placed them.
Namespace C1.Win.C1Sizer
	Public Class C1Sizer
		Inherits System.Windows.Forms.Panel
		Implements System.ComponentModel.ISupportInitialize

		' The row and column layout string the designer writes; kept, the controls keep their own bounds.
		Public Property GridDefinition As String
		Public Property SplitterWidth As Integer

		Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
		End Sub
	End Class
End Namespace
