''' <summary>
''' Adds an input (ICH n) or output (OCH n) meter row with the levels at -1000, as the template
''' rows start; RowsAdded in the grid starts the meter timer for a mode other than Manual.
''' </summary>
Public Class add_meter_form
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "metercheck")
    End Sub

    ''' <summary>
    ''' Also runs when set_page selects ICH, which gives the first number.
    ''' </summary>
    Private Sub type_box_SelectedIndexChanged(sender As Object, e As EventArgs) Handles type_box.SelectedIndexChanged
        num.Value = next_number(type_box.SelectedItem & " ")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(type_box.SelectedItem & " " & CInt(num.Value).ToString, "-1000", "-1000", audio_box.SelectedItem, 0, 60000, 0, 60000)
        If i < 0 Then Exit Sub
        num.Value = next_number(type_box.SelectedItem & " ")
    End Sub
End Class
