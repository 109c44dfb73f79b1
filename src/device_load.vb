Option Compare Text
Imports System.Xml

''' <summary>
''' A form that lists devices read from an XML file in a grid; pressing Load copies the checked rows
''' into device_list and stores the chosen adapter and mask in _interface and subnet_mask.
''' </summary>
Public Class device_load
    ''' <summary>
    ''' Only Button1_Click fills this list, so it stays empty when the form closes any other way.
    ''' </summary>
    Public Property device_list As List(Of deviceloadproperty) = New List(Of deviceloadproperty)
    ''' <summary>
    ''' The constructor sets this to the default adapter, the Load event preselects it, and
    ''' Button1_Click overwrites it with the adapter chosen in the combo box.
    ''' </summary>
    Public Property _interface As String = ""
    Public Property subnet_mask As String = ""
    Public Sub New(ByVal file As String, Optional ByVal defaultnic As String = Nothing)

        ' This call is required by the designer.
        _interface = defaultnic
        Dim xmldoc As New XmlDocument()
        ' With no resolver, loading fetches no external DTDs or entities.
        xmldoc.XmlResolver = Nothing
        InitializeComponent()
        ToolStripStatusLabel1.Text = ""
        ' Insert any initialization after the InitializeComponent() call.
        xmldoc.Load(file)
        Dim device_nodes As XmlNodeList
        Dim node As XmlNode
        Dim ver_text As String
        ' Only Device elements directly under a root Devices element match, so any other layout
        ' gives an empty grid and the status text "0 Devices".
        device_nodes = xmldoc.SelectNodes("/Devices/Device")

        Dim c_guid As String = ""
        Dim c_show As Boolean = True
        For Each node In device_nodes
            ' These are reset for each device so that a device without guid or show does not
            ' inherit the previous device's values.
            c_guid = ""
            c_show = True
            If node.SelectSingleNode("guid") IsNot Nothing Then c_guid = node.SelectSingleNode("guid").InnerText
            ' CBool accepts Boolean text such as "true" and numeric text; any other text throws
            ' InvalidCastException.
            If node.SelectSingleNode("show") IsNot Nothing Then c_show = CBool(node.SelectSingleNode("show").InnerText)
            ' Each Device must have ver, dns and ip children; if one is missing, this throws.
            ver_text = node.SelectSingleNode("ver").InnerText
            ' Every row starts with Load checked.
            DataGridView1.Rows.Add(node.SelectSingleNode("dns").InnerText, node.SelectSingleNode("ip").InnerText, get_utils.get_lwrpval(ver_text, "DEVN"), True, c_guid, c_show)

        Next
        ' AllowUserToAddRows is off, so Rows.Count includes no blank new row and equals the number
        ' of devices read.
        ToolStripStatusLabel1.Text = DataGridView1.Rows.Count.ToString & " Devices"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim I As Integer
        ' Keeps the third space-separated word of the selected mask item, so each item needs at
        ' least three words or this throws.
        subnet_mask = subnetmask.SelectedItem.ToString().Split(" "c)(2)
        For I = 0 To DataGridView1.RowCount - 1
            ' Columns by index: 0 DNS, 1 IP, 3 Load, 4 guid, 5 Show.
            If DataGridView1.Rows(I).Cells(3).Value = True Then
                ' The constructor takes DNS, guid, Show and IP in that order, which differs from
                ' the grid's column order.
                device_list.Add(New deviceloadproperty(DataGridView1.Rows(I).Cells(0).Value, DataGridView1.Rows(I).Cells(4).Value, DataGridView1.Rows(I).Cells(5).Value, DataGridView1.Rows(I).Cells(1).Value))
            End If

        Next
        ' This is Nothing if no adapter is selected.
        _interface = combobox_add_ipv4.SelectedItem

        Me.Close()
    End Sub

    Private Sub device_load_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter acts like the Load button and Escape closes without loading.
                Button1.PerformClick()
            Case Keys.Escape
                ' Closing without Load leaves the modal result as Cancel and device_list empty.
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The same keys are handled here for when the grid has focus.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Button1.PerformClick()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(3).Value = False Then
                row.Cells(3).Value = True
            End If
            ' DoEvents lets the grid repaint after each row changes during long loops.
            Application.DoEvents()
        Next
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(3).Value = True Then
                row.Cells(3).Value = False
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' These two handlers set or clear the Show column (5) for every row, as Button3 and Button4 do
    ''' for the Load column.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(5).Value = False Then
                row.Cells(5).Value = True
            End If
            Application.DoEvents()
        Next
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(5).Value = True Then
                row.Cells(5).Value = False
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' This runs after the constructor, so the adapter list is filled before the one passed in is
    ''' selected.
    ''' </summary>
    Private Sub device_load_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainForm.f.get_networkadapter(combobox_add_ipv4)
        ' Index 8 requires the mask list to hold at least nine items.
        subnetmask.SelectedIndex = 8
        If _interface IsNot Nothing Then combobox_add_ipv4.SelectedItem = _interface
    End Sub
End Class
