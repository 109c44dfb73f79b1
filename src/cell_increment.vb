Imports System.Text.RegularExpressions

''' <summary>
''' Asks for the number to renumber the selected Livewire cells from, and how. The callers act on
''' value and mode after OK.
''' </summary>
Public Class cell_increment
    Public value As Integer
    Public mode As String

    ''' <summary>
    ''' initial is the first selected cell's value; its first run of digits (or 0) is offered as the
    ''' start, so "4005 <name>" offers 4005.
    ''' </summary>
    Public Sub New(initial As Object)
        InitializeComponent()
        Dim digits As String = Regex.Match(CStr(initial), "\d+").Value
        If digits <> "" AndAlso CDec(digits) <= start_value.Maximum Then
            start_value.Value = CDec(digits)
        End If
        mode_box.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        value = CInt(start_value.Value)
        mode = mode_box.SelectedItem
        DialogResult = DialogResult.OK
    End Sub
End Class
