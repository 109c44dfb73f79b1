Public Class snakemodeviewvb
    Sub New(list As List(Of snakemode))

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        For Each El In list
            ' Client GPO is read from cell 0 of row rowindex in El.gpo's first control.
            DataGridView1.Rows.Add(El.gpo_ip, (TryCast(El.gpo.Controls(0), DataGridView)).Rows.Item(El.rowindex).Cells.Item(0).Value, El.gpiport)
        Next
    End Sub

End Class
