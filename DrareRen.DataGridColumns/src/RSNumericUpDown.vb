' A NumericUpDown that declines to preview keyboard messages sent to its child controls.
Imports System.Windows.Forms

Namespace DrareRen.DataGridColumns
	''' <summary>
	''' Summary description for RSNumericUpDown.
	''' </summary>
	Public Class RSNumericUpDown
		Inherits NumericUpDown

		Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
			' Returning False without calling the base skips its preview handling and leaves the
			' message unhandled.
			Return False
		End Function

	End Class
End Namespace
