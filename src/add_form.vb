''' <summary>
''' What the six Add forms (addsource, add_dst_form, add_gpi_form, add_gpo_form, add_meter_form,
''' add_stream_form) share: the grid of one page of the device, the next free number in its first
''' column and the refusal of a number already there. Each form tells clients itself after adding.
''' </summary>
Public Class add_form
    Inherits Form
    Protected grid As DataGridView
    Protected ver_device As Device

    ''' <summary>
    ''' tc is the device's TabControl (Tag = guid) and page the Name of the page; its panel is the
    ''' page's Controls(0) and the grid the panel's Controls(0). Every list starts at its first item.
    ''' </summary>
    Protected Sub set_page(tc As TabControl, page As String)
        ver_device = get_utils.get_device(tc.Tag)
        grid = tc.Controls(page).Controls(0).Controls(0)
        For Each c As Control In Controls
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = 0
        Next
        ' The form is modeless, so Close does not follow from the button's DialogResult.
        AddHandler CType(CancelButton, Button).Click, Sub() Close()
    End Sub

    ''' <summary>
    ''' The highest number in column 0 plus one; with a prefix ("ICH ") only rows that start with
    ''' it count, and the number after it is read.
    ''' </summary>
    Protected Function next_number(Optional prefix As String = "") As Integer
        Dim high As Integer = 0
        For Each row As DataGridViewRow In grid.Rows
            Dim cell As String = CStr(row.Cells(0).Value)
            If cell IsNot Nothing AndAlso cell.StartsWith(prefix) Then
                high = Math.Max(high, CInt(Val(cell.Substring(prefix.Length))))
            End If
        Next
        Return high + 1
    End Function

    ''' <summary>
    ''' Adds the row and returns its index, or refuses it (-1) when column 0 already holds
    ''' values(0).
    ''' </summary>
    Protected Function add_row(ParamArray values() As Object) As Integer
        If get_utils.does_value_exsist(grid, values(0), 0) Then
            MsgBox(values(0) & " Already Exists")
            Return -1
        End If
        Return grid.Rows.Add(values)
    End Function
End Class
