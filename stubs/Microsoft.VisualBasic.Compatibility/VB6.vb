' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6) that the upgraded
' forms use: Mono has no run-time copy of it. Only the members the program calls, behaving as VB6 did.
Imports System.ComponentModel
Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6

	Public Module Support
		''' <summary>
		''' The compatibility library takes twips per pixel from the screen's actual resolution.
		''' Here it is fixed at 15, which holds only at 96 pixels an inch, so at other display
		''' scaling these conversions give other sizes than the library would.
		''' </summary>
		Private Const TwipsPerPixel As Double = 15 ' 1440 twips an inch at 96 pixels an inch

		Public Function PixelsToTwipsX(ByVal X As Double) As Double
			Return X * TwipsPerPixel
		End Function

		Public Function PixelsToTwipsY(ByVal Y As Double) As Double
			Return Y * TwipsPerPixel
		End Function

		Public Function TwipsToPixelsX(ByVal X As Double) As Double
			Return X / TwipsPerPixel
		End Function

		Public Function TwipsToPixelsY(ByVal Y As Double) As Double
			Return Y / TwipsPerPixel
		End Function

		Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
			Return New Font(Name, CurrentFont.Size, CurrentFont.Style)
		End Function

		Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Decimal) As Font
			Return New Font(CurrentFont.FontFamily, CSng(Size), CurrentFont.Style)
		End Function

		Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
			Dim s As FontStyle = CurrentFont.Style And Not FontStyle.Bold
			If Bold Then s = s Or FontStyle.Bold
			Return New Font(CurrentFont, s)
		End Function

		Public Function GetItemString(ByVal LB As Control, ByVal Index As Integer) As String
			If TypeOf LB Is ComboBox Then Return CType(LB, ComboBox).GetItemText(CType(LB, ComboBox).Items(Index))
			Return CType(LB, ListBox).GetItemText(CType(LB, ListBox).Items(Index))
		End Function

		' VB6 format strings: numbers as .NET custom formats (same rules for 0 # . , % E+ and sections);
		' in date formats m means month unless it follows an hour, as in VB6.
		Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
			If TypeOf Expression Is Date AndAlso Style <> "" AndAlso Style.IndexOf(" Date", StringComparison.OrdinalIgnoreCase) < 0 Then
				Dim sb As New System.Text.StringBuilder, afterHour As Boolean, c As Char
				For i As Integer = 0 To Style.Length - 1
					c = Style(i)
					If c = "h"c OrElse c = "H"c Then
						afterHour = True : sb.Append(c)
					ElseIf c = "m"c OrElse c = "M"c Then
						sb.Append(If(afterHour, "m"c, "M"c))
					Else
						If Char.IsLetter(c) Then afterHour = False
						sb.Append(c)
					End If
				Next
				Return CDate(Expression).ToString(sb.ToString())
			End If
			Return Strings.Format(Expression, Style)
		End Function
	End Module

	Public Enum MouseButtonConstants
		LeftButton = 1
		RightButton = 2
		MiddleButton = 4
	End Enum

	Public Class FixedLengthString
		Private m_Length As Integer
		Private m_Value As String

		Public Sub New(ByVal MaxChars As Integer)
			m_Length = MaxChars
			Value = ""
		End Sub

		' Padded with spaces to the fixed length, longer text cut, as a VB6 String * n.
		Public Property Value() As String
			Get
				Return m_Value
			End Get
			Set(ByVal Value As String)
				m_Value = Left(If(Value, "") & Space(m_Length), m_Length)
			End Set
		End Property

		Public Overrides Function ToString() As String
			Return m_Value
		End Function
	End Class

	' A VB6 control array: the controls under their Short indexes, one event for all of them, with
	' the control as sender; GetIndex tells which one raised it.
	Public MustInherit Class BaseControlArray
		Inherits Component
		Implements ISupportInitialize

		Protected Items As New Dictionary(Of Short, Control)

		Public Event CheckedChanged As EventHandler
		Public Event TextChanged As EventHandler
		Public Event SelectedIndexChanged As EventHandler
		Public Event Leave As EventHandler

		Public Sub New()
		End Sub

		Public Sub New(ByVal Container As IContainer)
			Container.Add(Me)
		End Sub

		Public Sub SetIndex(ByVal o As Control, ByVal Index As Short)
			Items(Index) = o
			AddHandler o.TextChanged, Sub(s, e) RaiseEvent TextChanged(s, e)
			AddHandler o.Leave, Sub(s, e) RaiseEvent Leave(s, e)
			If TypeOf o Is RadioButton Then AddHandler CType(o, RadioButton).CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
			If TypeOf o Is CheckBox Then AddHandler CType(o, CheckBox).CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
			If TypeOf o Is ComboBox Then AddHandler CType(o, ComboBox).SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
		End Sub

		Public Function GetIndex(ByVal o As Object) As Short
			For Each kv As KeyValuePair(Of Short, Control) In Items
				If kv.Value Is o Then Return kv.Key
			Next
			Return -1
		End Function

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

	' The typed arrays: the indexer gives the control under its index.
	Public MustInherit Class ControlArray(Of T As Control)
		Inherits BaseControlArray
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
		Default Public ReadOnly Property Item(ByVal Index As Short) As T
			Get
				Return CType(Items(Index), T)
			End Get
		End Property
	End Class

	Public Class RadioButtonArray
		Inherits ControlArray(Of RadioButton)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class CheckBoxArray
		Inherits ControlArray(Of CheckBox)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class TextBoxArray
		Inherits ControlArray(Of TextBox)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class LabelArray
		Inherits ControlArray(Of Label)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class GroupBoxArray
		Inherits ControlArray(Of GroupBox)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class ComboBoxArray
		Inherits ControlArray(Of ComboBox)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class PictureBoxArray
		Inherits ControlArray(Of PictureBox)
		Public Sub New()
		End Sub
		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class
End Namespace
