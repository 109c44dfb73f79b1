' Saves the state of every virtual device to an XML file and rebuilds devices from such a file; a
' separate writer emits a per-device template made of protocol command strings.
' save_devices_config walks each device's tab pages by name and writes one section per page.
' load_devices_config recreates each chosen device through MainForm.f.AddDevice, then passes each
' section's node list to a load_ helper that writes into the tab page with the same name. Save and
' load therefore depend on the same tab, control and column names. Nearly all state is reached
' through the shared MainForm.f instance. Option Compare Text makes = and <> string tests here,
' Select Case included, ignore case; String.Contains and XPath lookups do not.
Option Compare Text
Imports System.IO
Imports System.Xml
Public Class config
    Public Shared f As config
    ''' <summary>
    ''' Instance used by save_device_templates for livewire_to_multicast, get_enabled_value,
    ''' get_channelcount_value, get_streamtype_value and the destination split helpers; other calls
    ''' go to get_utils shared members directly.
    ''' </summary>
    Public Shared utils As get_utils
    ''' <summary>
    ''' Asks for a target file, then writes one Device element per entry of MainForm.f.device_list,
    ''' in list order. Each Device holds the fields ip, dns, device_type, guid, ver, params and
    ''' show, then one block per recognised tab page, then the Mixers table. Any exception anywhere
    ''' ends the save and is reported in a message box with its full text. A cancelled dialog writes
    ''' nothing.
    ''' </summary>
    Public Shared Sub save_devices_config()
        Try

            ' Saves start in the VirtualConfigs folder under the application directory, the same
            ' folder load_devices_config opens in.
            MainForm.f.config_save.InitialDirectory = My.Application.Info.DirectoryPath & "\VirtualConfigs"
            If MainForm.f.config_save.ShowDialog() = DialogResult.OK Then
                ' The writer creates or overwrites the chosen file at once, before any device data
                ' is written.
                Dim output_file = New XmlTextWriter(MainForm.f.config_save.FileName, Text.Encoding.UTF8)
                ' True adds standalone="yes" to the XML declaration. Formatting and Indentation
                ' are set before the first element, so the whole document is indented two spaces
                ' per level.
                output_file.WriteStartDocument(True)
                output_file.Formatting = Formatting.Indented
                output_file.Indentation = 2
                ' Root element. load_devices_config selects /Devices/Device, and XPath names are
                ' case-sensitive, so the root and Device names must stay exactly as written.
                output_file.WriteStartElement("Devices")
                ' Collects the Tag of every tab page in the main tab control, plus the Tag of
                ' every open form named TabForm. A device is written with show true when its guid
                ' is one of these tags.
                Dim devices_tabs As New List(Of String)
                For Each item In MainForm.f.parent_tabcontrol.TabPages
                    devices_tabs.Add(item.tag)
                Next
                ' item is late-bound here. Under Option Compare Text, the name test matches
                ' TabForm in any letter case.
                For Each item In Application.OpenForms
                    If item.name = "TabForm" Then

                        devices_tabs.Add(item.tag)

                    End If
                Next

                ' Element order inside each Device matters only where a loader reads children by
                ' position, as load_stream, load_gpi, load_gpo, load_vmode and the row-index
                ' loaders do.
                For Each item In MainForm.f.device_list

                    output_file.WriteStartElement("Device")
                    output_file.WriteStartElement("ip")
                    output_file.WriteString(item.ip)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("dns")
                    output_file.WriteString(item.dns)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("device_type")
                    output_file.WriteString(item.devicetype)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("guid")
                    output_file.WriteString(item.guid)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("ver")
                    output_file.WriteString(item.ver)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("params")
                    output_file.WriteString(item.configval)
                    output_file.WriteEndElement()
                    output_file.WriteStartElement("show")
                    ' List.Contains uses ordinary string equality, not Option Compare Text. On
                    ' load, a device's show flag comes from its entry in the device_load dialog
                    ' (loadproperty.show), not from this element.
                    If devices_tabs.Contains(item.guid) Then
                        output_file.WriteString("true")
                    Else
                        output_file.WriteString("false")
                    End If

                    output_file.WriteEndElement()
                    ' table is reused by every grid branch below; i serves the consolesrc loops.
                    Dim table As DataGridView = Nothing
                    Dim i As Integer
                    ' Each tab page is dispatched on its Name, and a page whose name matches no
                    ' branch adds nothing to the file. For grid pages, the tab's first control is
                    ' the panel and the panel's first control is the grid. Each grid row becomes
                    ' one element named after the tab, with one child per cell named after the
                    ' column. For example, a two-column streamcheck row gives a streamcheck
                    ' element with two children, which load_stream reads back by position.
                    For Each tab As TabPage In item.tabcontrol.TabPages
                        If tab.Name = "streamcheck" Then
                            ' The page must hold a streamcheck panel as its first control.
                            ' Otherwise panel is Nothing, the next line throws, and the Catch ends
                            ' the whole save.
                            Dim panel As streamcheck = TryCast(tab.Controls(0), streamcheck)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)

                                For Each cell As DataGridViewCell In row.Cells
                                    ' The column's Name, not its header text, becomes the element
                                    ' name, so each column Name must be a valid XML name.
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    ' XmlWriter escapes "&" by itself, so the pre-escaped "<"
                                    ' reaches the file as "&amp;lt;". When the element is read
                                    ' back, InnerText returns "&lt;". Of the loaders here, only
                                    ' load_destinations turns that back into "<", and only for
                                    ' dstname.
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "sources" Then
                            ' load_sources fetches the children of each row element by the names
                            ' src, sourcename, enabledstream, livewirenum, stereomono, stream,
                            ' inputgain and Backfeed. The sources grid's column Names are what it
                            ' finds there.
                            Dim panel As sourcepanel = TryCast(tab.Controls(0), sourcepanel)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "tzd" Then
                            ' Saved row by row here, but load_tzd_nodes writes the values back
                            ' into rows that already exist, matched by index, instead of adding
                            ' rows.
                            Dim panel As iport_tzd = TryCast(tab.Controls(0), iport_tzd)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "decoder" Then
                            ' Decoder rows are saved the same way and restored by row index in
                            ' load_decoder_nodes.
                            Dim panel As iport_decoder = TryCast(tab.Controls(0), iport_decoder)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "encoder" Then
                            ' Encoder rows are restored by row index in load_encoder_nodes, each
                            ' child going into the cell at the same position.
                            Dim panel As iport_encoder = TryCast(tab.Controls(0), iport_encoder)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells

                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    ' An encoder cell with no value produces an empty element
                                    ' instead of text.
                                    If cell.Value IsNot Nothing Then
                                        output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    End If

                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "gpio" Then
                            ' GPIO rows are restored by row index in load_gpio_nodes.
                            Dim panel As iport_gpio = TryCast(tab.Controls(0), iport_gpio)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells

                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))

                                    output_file.WriteEndElement()
                                Next

                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "destinations" Then
                            ' load_destinations reads these rows by child name and turns the
                            ' escaped brackets in dstname back into < and >.
                            Dim panel As destpanel = TryCast(tab.Controls(0), destpanel)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells

                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    ' Any destinations cell with no value is written as "Stereo",
                                    ' whatever its column. Every other value is escaped like the
                                    ' other grid branches.
                                    If cell.Value Is Nothing Then
                                        output_file.WriteString("Stereo")
                                    Else
                                        output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    End If

                                    output_file.WriteEndElement()
                                Next

                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "gpi" Then

                            ' load_gpi reads the first eleven children of each gpi element by
                            ' position. The gpi grid's column order and count are what it relies
                            ' on.
                            Dim panel As gpipanel = TryCast(tab.Controls(0), gpipanel)
                            table = TryCast(panel.Controls(0), DataGridView)

                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "gpo" Then
                            ' load_gpo reads thirteen children by position, so the gpo grid's
                            ' column order is fixed by that loader.
                            Dim panel As gpopanel = TryCast(tab.Controls(0), gpopanel)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)
                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "metercheck" Then
                            ' As in the encoder branch, a cell without a value writes an empty
                            ' element. load_meters reads these children by name, and send_clip and
                            ' send_low are optional there.
                            Dim panel As meters = TryCast(tab.Controls(0), meters)
                            table = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table.Rows
                                output_file.WriteStartElement(tab.Name)

                                For Each cell As DataGridViewCell In row.Cells
                                    output_file.WriteStartElement(table.Columns(cell.ColumnIndex).Name)
                                    If cell.Value IsNot Nothing Then
                                        output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    End If

                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "pdm" Then
                            ' One pdm element holds the values of the ComboBox and NumericUpDown
                            ' controls found directly in the tab's child named Panel1, each under
                            ' the control's own Name. load_pdm restores them by matching those
                            ' names. Controls of other types in the panel are skipped.
                            output_file.WriteStartElement("pdm")
                            For Each c As Control In tab.Controls
                                If c.Name = "Panel1" Then
                                    Dim tb = TryCast(c, Panel)
                                    For Each t As Control In tb.Controls
                                        If TypeOf t Is ComboBox Then
                                            Dim tbx = TryCast(t, ComboBox)
                                            output_file.WriteStartElement(t.Name)
                                            output_file.WriteString(tbx.SelectedItem)
                                            output_file.WriteEndElement()
                                        End If
                                        If TypeOf t Is NumericUpDown Then
                                            Dim tbx = TryCast(t, NumericUpDown)
                                            output_file.WriteStartElement(t.Name)
                                            output_file.WriteString(tbx.Value)
                                            output_file.WriteEndElement()
                                        End If

                                    Next
                                End If
                            Next
                            output_file.WriteEndElement()
                        ElseIf tab.Name = "multicastgpio" Then
                            ' Written as mcastgpio, the name load_devices_config selects, even
                            ' though the tab is named multicastgpio. Each mcast_sender inside a
                            ' multicast_panel becomes an element named after the sender, holding
                            ' every NumericUpDown and TextBox child by name. load_mcast restores
                            ' only the text_label and NumericUpDown1 children.
                            output_file.WriteStartElement("mcastgpio")
                            For Each c As Control In tab.Controls
                                If TypeOf c Is multicast_panel Then
                                    For Each m As Control In c.Controls
                                        If TypeOf m Is mcast_sender Then
                                            Dim tb = TryCast(m, mcast_sender)
                                            output_file.WriteStartElement(tb.Name)
                                            For Each child As Control In tb.Controls
                                                If TypeOf child Is NumericUpDown Then
                                                    Dim num = TryCast(child, NumericUpDown)
                                                    output_file.WriteStartElement(child.Name)
                                                    output_file.WriteString(num.Value)
                                                    output_file.WriteEndElement()
                                                ElseIf TypeOf child Is TextBox Then
                                                    Dim num = TryCast(child, TextBox)
                                                    output_file.WriteStartElement(child.Name)
                                                    output_file.WriteString(num.Text)
                                                    output_file.WriteEndElement()
                                                End If
                                            Next
                                            output_file.WriteEndElement()
                                        End If
                                    Next
                                End If
                            Next
                            output_file.WriteEndElement()
                        ElseIf tab.Name = "lcdpanel" Then
                            ' Each lcd_panel or lcd_panel_studio directly on the page, and each
                            ' lcd_panel_studio inside a panel_page, becomes an element named after
                            ' the control and holding its NumericUpDown1 value. load_lcd_panels
                            ' decides how to read the whole block from the first child's name
                            ' alone.
                            output_file.WriteStartElement("lcdpanel")
                            For Each c As Control In tab.Controls
                                If TypeOf c Is lcd_panel Then
                                    Dim tb = TryCast(c, lcd_panel)

                                    output_file.WriteStartElement(c.Name)
                                    output_file.WriteString(tb.NumericUpDown1.Value.ToString)
                                    output_file.WriteEndElement()
                                End If
                                If TypeOf c Is lcd_panel_studio Then
                                    Dim tb = TryCast(c, lcd_panel_studio)

                                    output_file.WriteStartElement(c.Name)
                                    output_file.WriteString(tb.NumericUpDown1.Value.ToString)
                                    output_file.WriteEndElement()
                                End If
                                If TypeOf c Is panel_page Then
                                    ' Each lcd_panel_studio of a panel_page is saved; its
                                    ' layer radios are not.
                                    For Each v As Control In c.Controls.OfType(Of lcd_panel_studio)
                                        Dim tb = TryCast(v, lcd_panel_studio)
                                        output_file.WriteStartElement(v.Name)
                                        output_file.WriteString(tb.NumericUpDown1.Value.ToString)
                                        output_file.WriteEndElement()
                                    Next
                                End If
                            Next
                            output_file.WriteEndElement()
                        ElseIf tab.Name.Contains("vmix") Then

                            ' vmixnum is written as the first child because load_vmix uses the
                            ' first child's text to find the tab and the v_mix control again.
                            output_file.WriteStartElement("enginevmix")
                            output_file.WriteStartElement("vmixnum")
                            ' Keeps only digits and dots. A tab named vmix2 gives 2, which
                            ' load_vmix prefixes with Vmix to look the tab up again.
                            output_file.WriteString(Text.RegularExpressions.Regex.Replace(tab.Name, "[^\d.]", ""))
                            output_file.WriteEndElement()
                            ' The v_mix control is looked up by the tab's own name, so the panel
                            ' and the tab must share a name.
                            Dim panel As v_mix = TryCast(tab.Controls(tab.Name), v_mix)
                            ' Only the panel's direct TextBox, ComboBox and Panel children are
                            ' saved, and radio buttons only one level down inside a Panel. Each
                            ' element is named after its control so that load_vmix can find it
                            ' with Controls.Find.
                            For Each k As Control In panel.Controls
                                If TypeOf k Is TextBox Then
                                    Dim t = TryCast(k, TextBox)
                                    output_file.WriteStartElement(k.Name)
                                    output_file.WriteString(t.Text.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                End If
                                If TypeOf k Is ComboBox Then
                                    Dim t = TryCast(k, ComboBox)
                                    output_file.WriteStartElement(k.Name)
                                    ' A combo with nothing selected writes an empty element, which
                                    ' load_vmix turns into the Disabled item.
                                    If t.SelectedItem IsNot Nothing Then
                                        output_file.WriteString(t.SelectedItem.ToString())
                                    Else
                                        output_file.WriteString("")
                                    End If

                                    output_file.WriteEndElement()
                                End If
                                If TypeOf k Is Panel Then
                                    For Each p As Control In k.Controls
                                        If TypeOf p Is RadioButton Then
                                            Dim t = TryCast(p, RadioButton)
                                            output_file.WriteStartElement(p.Name)
                                            ' Checked is a Boolean and is written as True or
                                            ' False; load_vmix converts it back with CBool.
                                            output_file.WriteString(t.Checked)
                                            output_file.WriteEndElement()
                                        End If
                                    Next
                                End If
                            Next
                            output_file.WriteEndElement()
                        ElseIf tab.Name = "console" Then
                            ' Every control on the console tab is cast to console_page. Each
                            ' fader_strip on it becomes an element named after the strip. Its
                            ' first child is button_state, followed by its TextBox, CheckBox,
                            ' NumericUpDown, TrackBar and ComboBox children by name.
                            ' load_console_nodes creates strips from the first console element's
                            ' child count before matching these elements by name.
                            output_file.WriteStartElement("console")
                            For Each p As Control In tab.Controls
                                Dim panel As console_page = TryCast(p, console_page)
                                For Each k As Control In panel.Controls
                                    If TypeOf k Is fader_strip Then
                                        Dim t = TryCast(k, fader_strip)
                                        output_file.WriteStartElement(t.Name)
                                        output_file.WriteStartElement("button_state")
                                        output_file.WriteString(t.button_on_state)
                                        output_file.WriteEndElement()
                                        For Each c As Control In t.Controls
                                            If TypeOf c Is TextBox Then
                                                Dim f = TryCast(c, TextBox)
                                                output_file.WriteStartElement(c.Name)
                                                output_file.WriteString(f.Text)
                                                output_file.WriteEndElement()
                                            End If
                                            If TypeOf c Is CheckBox Then
                                                Dim f = TryCast(c, CheckBox)
                                                output_file.WriteStartElement(c.Name)
                                                output_file.WriteString(f.Checked)
                                                output_file.WriteEndElement()
                                            End If
                                            If TypeOf c Is NumericUpDown Then
                                                Dim f = TryCast(c, NumericUpDown)
                                                output_file.WriteStartElement(c.Name)
                                                output_file.WriteString(f.Value)
                                                output_file.WriteEndElement()
                                            End If
                                            If TypeOf c Is TrackBar Then
                                                Dim f = TryCast(c, TrackBar)
                                                output_file.WriteStartElement(c.Name)
                                                output_file.WriteString(f.Value)
                                                output_file.WriteEndElement()
                                            End If
                                            If TypeOf c Is ComboBox Then
                                                Dim f = TryCast(c, ComboBox)
                                                output_file.WriteStartElement(c.Name)
                                                output_file.WriteString(f.SelectedItem)
                                                output_file.WriteEndElement()
                                            End If
                                        Next
                                        output_file.WriteEndElement()
                                    End If
                                Next
                            Next
                            output_file.WriteEndElement()
                        ElseIf tab.Name = "vmode" Then
                            ' The panel is found by the fixed key v_mode. Rows are written as
                            ' vmode elements with children in column order, because load_vmode
                            ' puts them into cells by position in the row whose first cell
                            ' matches.
                            Dim panel As v_mode = TryCast(tab.Controls("v_mode"), v_mode)
                            Dim table2 As DataGridView = TryCast(panel.Controls(0), DataGridView)
                            For Each row As DataGridViewRow In table2.Rows
                                output_file.WriteStartElement(tab.Name.ToLower())
                                For Each cell As DataGridViewCell In row.Cells

                                    output_file.WriteStartElement(table2.Columns(cell.ColumnIndex).Name)
                                    output_file.WriteString(cell.Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;"))
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                        ElseIf tab.Name = "consolesrc" Then
                            ' Writes consolesrc with a sources list taken from ListView2 and a
                            ' profiles list taken from ListView3 inside profilepanel. Each child
                            ' element is named from its column's Tag, and one child is written per
                            ' subitem. A list therefore needs at least as many columns as any item
                            ' has subitems. load_consolesource_nodes ignores these names and reads
                            ' the children by position.
                            output_file.WriteStartElement("consolesrc")
                            Dim panel As console_source = TryCast(tab.Controls(0), console_source)
                            Dim list2 As ListView = TryCast(panel.Controls("ListView2"), ListView)
                            output_file.WriteStartElement("sources")
                            For Each itm As ListViewItem In list2.Items
                                output_file.WriteStartElement("source")
                                For i = 0 To itm.SubItems.Count - 1
                                    output_file.WriteStartElement(list2.Columns(i).Tag)
                                    ' WriteValue escapes the text itself; this branch adds no &lt;
                                    ' pre-escaping of its own.
                                    output_file.WriteValue(itm.SubItems(i).Text)
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                            output_file.WriteEndElement()
                            ' list2 is reused for the profiles list, reached by key through
                            ' profilepanel.
                            list2 = TryCast(panel.Controls("profilepanel").Controls("ListView3"), ListView)
                            output_file.WriteStartElement("profiles")
                            For Each itm As ListViewItem In list2.Items
                                output_file.WriteStartElement("profile")
                                For i = 0 To itm.SubItems.Count - 1
                                    output_file.WriteStartElement(list2.Columns(i).Tag)
                                    output_file.WriteValue(itm.SubItems(i).Text)
                                    output_file.WriteEndElement()
                                Next
                                output_file.WriteEndElement()
                            Next
                            output_file.WriteEndElement()
                            output_file.WriteEndElement()
                        End If

                    Next
                    ' item.mixers maps a mixer number to a list of (point, gain) pairs. For mixer
                    ' 2 holding one pair (1, -6), this writes a Mixer element with Number="2"
                    ' containing a MixPoint with Point="1" and Gain="-6". load_mixers parses these
                    ' attributes back with Integer.Parse.
                    output_file.WriteStartElement("Mixers")

                    ' The collection's enumeration order decides the order of Mixer elements in
                    ' the file.
                    For Each kvp As KeyValuePair(Of Integer, List(Of Tuple(Of Integer, Integer))) In item.mixers
                        output_file.WriteStartElement("Mixer")
                        output_file.WriteAttributeString("Number", kvp.Key.ToString())


                        For Each tuple As Tuple(Of Integer, Integer) In kvp.Value
                            output_file.WriteStartElement("MixPoint")
                            output_file.WriteAttributeString("Point", tuple.Item1.ToString())
                            output_file.WriteAttributeString("Gain", tuple.Item2.ToString())
                            output_file.WriteEndElement() ' Close the MixPoint element
                        Next

                        output_file.WriteEndElement() ' Close the individual Mixer element
                    Next

                    output_file.WriteEndElement() ' Close the Mixers element

                    ' Closes the Device element opened at the top of this iteration.
                    output_file.WriteEndElement()


                Next
                output_file.WriteEndElement()
                ' Close flushes the indented output to the chosen file.
                output_file.Close()
            End If
        Catch ex As Exception
            ' Shows the whole exception text, including the stack trace.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a device_config template for one device: its ver and params, then protocol command
    ''' strings (lwrpCommand elements) built from the rows and controls of its tab pages, then its
    ''' mixer table. The parameter ip is compared with each device's guid and with tab page Tags.
    ''' After the dialog closes, whether saved or cancelled, the template list on the main form is
    ''' rebuilt.
    ''' </summary>
    Public Shared Sub save_device_templates(ip As String, device_type As String)
        ' If no device has this guid, device stays Nothing, and the first use of device.ver or
        ' device.mixers throws into the Catch.
        Dim device As Device = Nothing
        For Each g In MainForm.f.device_list
            If g.guid = ip Then
                device = g
                Exit For
            End If
        Next
        Try


            Dim pagecount As Integer = 1
            ' Templates go under config_location\<device type>\Config.
            MainForm.f.config_save.InitialDirectory = MainForm.f.config_location & "\" & device_type & "\Config"
            If MainForm.f.config_save.ShowDialog() = DialogResult.OK Then

                Dim output_file = New XmlTextWriter(MainForm.f.config_save.FileName, Text.Encoding.UTF8)
                output_file.WriteStartDocument(True)
                output_file.Formatting = Formatting.Indented
                output_file.Indentation = 2
                output_file.WriteStartElement("device_config")
                ' Every main tab page is visited. Only a page whose Tag equals ip adds config and
                ' params. Each control on a page is cast to TabControl, and its pages are filtered
                ' by the same Tag.
                For Each i As TabPage In MainForm.f.parent_tabcontrol.TabPages
                    If i.Tag = ip Then
                        ' config holds the raw ver text and params holds the tab configuration
                        ' value, the same two values a Device element stores as ver and params.
                        output_file.WriteStartElement("config")
                        output_file.WriteString(device.ver)
                        output_file.WriteEndElement()
                        output_file.WriteStartElement("params")
                        output_file.WriteString(device.configval)
                        output_file.WriteEndElement()
                    End If
                    For Each t As Control In i.Controls
                        Dim a = TryCast(t, TabControl)
                        For Each b As TabPage In a.TabPages
                            If b.Tag = ip Then
                                ' Sub-pages are chosen by their visible Text in lower case, unlike
                                ' save_devices_config, which uses Name. Source rows are written as
                                ' bare lwrpCommand elements with no wrapper, while each later
                                ' section gets its own wrapper element.
                                If b.Text.ToLower = "sources" Then
                                    Dim panel As sourcepanel = TryCast(b.Controls(0), sourcepanel)
                                    Dim table As DataGridView = TryCast(panel.Controls(0), DataGridView)
                                    For Each row As DataGridViewRow In table.Rows
                                        output_file.WriteStartElement("lwrpCommand")
                                        ' Builds SRC <n> PSNM:"<name>" RTPE: RTPA:"" NCHN: RTPP:
                                        ' INGN: from cells 0 to 6. The enable, address, channel
                                        ' and stream cells go through the get_utils converters,
                                        ' and the address uses the From Source mode. For example,
                                        ' a row whose first two cells are 1 and Mic gives a
                                        ' command that starts SRC 1 PSNM:"Mic".
                                        output_file.WriteString("SRC " & row.Cells(0).Value & " PSNM:" & Chr(34) & row.Cells(1).Value & Chr(34) & " RTPE:" & config.utils.get_enabled_value(row.Cells(2).Value) & " RTPA:" & Chr(34) & config.utils.livewire_to_multicast(row.Cells(3).Value, "From Source") & Chr(34) & " NCHN:" & config.utils.get_channelcount_value(row.Cells(4).Value) & " RTPP:" & config.utils.get_streamtype_value(row.Cells(5).Value) & " INGN:" & row.Cells(6).Value)
                                        output_file.WriteEndElement()
                                    Next
                                ElseIf b.Text.ToLower = "destinations" Then
                                    output_file.WriteStartElement("audioDestinations")
                                    Dim panel As destpanel = TryCast(b.Controls(0), destpanel)
                                    Dim table As DataGridView = TryCast(panel.Controls(0), DataGridView)
                                    For Each row As DataGridViewRow In table.Rows
                                        output_file.WriteStartElement("lwrpCommand")
                                        ' Column 2 is passed to both split_multicast_dst and
                                        ' split_dstname_dst. The first result is converted by
                                        ' livewire_to_multicast with column 3 as its second
                                        ' argument, and the second is appended right after it
                                        ' inside the ADDR quotes. Because WriteString is used, the
                                        ' &lt; and &gt; added here reach the file escaped again,
                                        ' as &amp;lt; and &amp;gt;.
                                        output_file.WriteString("DST " & row.Cells(0).Value & " NAME:" & Chr(34) & row.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & config.utils.livewire_to_multicast(config.utils.split_multicast_dst(row.Cells(2).Value), row.Cells(3).Value) & config.utils.split_dstname_dst(row.Cells(2).Value.ToString.Replace("<", "&lt;").Replace(">", "&gt;")) & Chr(34) & " OUGN:" & row.Cells(4).Value & " NCHN:" & config.utils.get_channelcount_value(row.Cells(5).Value))
                                        output_file.WriteEndElement()
                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower = "stream check" Then
                                    output_file.WriteStartElement("streamCheck")
                                    Dim panel As streamcheck = TryCast(b.Controls(0), streamcheck)
                                    Dim table As DataGridView = TryCast(panel.Controls(0), DataGridView)
                                    For Each row As DataGridViewRow In table.Rows

                                        output_file.WriteStartElement("lwrpCommand")
                                        ' Each row gives STAT DST <cell 0> STREAM:<cell 1>.
                                        output_file.WriteString("STAT DST " & row.Cells(0).Value & " STREAM:" & row.Cells(1).Value)

                                        output_file.WriteEndElement()
                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower = "tzd" Then
                                    output_file.WriteStartElement("tzd")
                                    ' Every control on the page is cast to iport_tzd and its
                                    ' DataGridView1 is read. Each row gives a TZD command with
                                    ' ENAB, a quoted STORE and OFFSET, then ENCODING, SMPRATE,
                                    ' BITRATE and NCHN, taken from cells 0 to 7.
                                    For Each t2 As Control In b.Controls
                                        Dim panel As iport_tzd = TryCast(t2, iport_tzd)

                                        For Each row As DataGridViewRow In panel.DataGridView1.Rows
                                            output_file.WriteStartElement("lwrpCommand")
                                            output_file.WriteString("TZD " & row.Cells(0).Value & " ENAB:" & config.utils.get_enabled_value(row.Cells(1).Value) & " STORE:" & Chr(34) & row.Cells(2).Value & Chr(34) & " OFFSET:" & Chr(34) & row.Cells(3).Value & Chr(34) & " ENCODING:" & row.Cells(4).Value & " SMPRATE:" & row.Cells(5).Value & " BITRATE:" & row.Cells(6).Value & " NCHN:" & config.utils.get_channelcount_value(row.Cells(7).Value))
                                            output_file.WriteEndElement()

                                        Next

                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower = "encoder" Then
                                    output_file.WriteStartElement("encoder")
                                    For Each t2 As Control In b.Controls
                                        Dim panel As iport_encoder = TryCast(t2, iport_encoder)
                                        For Each row As DataGridViewRow In panel.DataGridView1.Rows
                                            output_file.WriteStartElement("lwrpCommand")
                                            ' Encoder rows become SRC ENC#<n> commands holding
                                            ' only name, enable and a quoted address. The address
                                            ' is taken as it stands, without the multicast
                                            ' conversion used for ordinary sources.
                                            output_file.WriteString("SRC ENC#" & row.Cells(0).Value & " PSNM:" & Chr(34) & row.Cells(1).Value & Chr(34) & " RTPE:" & config.utils.get_enabled_value(row.Cells(2).Value) & " RTPA:" & Chr(34) & row.Cells(3).Value & Chr(34))

                                            output_file.WriteEndElement()
                                        Next

                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower = "decoder" Then
                                    output_file.WriteStartElement("decoder")
                                    For Each t2 As Control In b.Controls
                                        Dim panel As iport_decoder = TryCast(t2, iport_decoder)
                                        For Each row As DataGridViewRow In panel.DataGridView1.Rows
                                            output_file.WriteStartElement("lwrpCommand")
                                            ' Decoder rows become DST DEC#<n> commands with a
                                            ' quoted name and a quoted address, both written as
                                            ' they stand.
                                            output_file.WriteString("DST DEC#" & row.Cells(0).Value & " NAME:" & Chr(34) & row.Cells(1).Value & Chr(34) & " ADDR:" & Chr(34) & row.Cells(2).Value & Chr(34))

                                            output_file.WriteEndElement()
                                        Next

                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower = "meter check" Then
                                    output_file.WriteStartElement("meterCheck")
                                    Dim panel As meters = TryCast(b.Controls(0), meters)
                                    Dim table As DataGridView = TryCast(panel.Controls(0), DataGridView)
                                    For Each row As DataGridViewRow In table.Rows

                                        output_file.WriteStartElement("lwrpCommand")
                                        ' Each row gives MTR <cell 0> PEEK:<cell 1>:<cell 2>.
                                        output_file.WriteString("MTR " & row.Cells(0).Value & " PEEK:" & row.Cells(1).Value & ":" & row.Cells(2).Value)

                                        output_file.WriteEndElement()
                                    Next
                                    output_file.WriteEndElement()
                                ElseIf b.Text.ToLower.Contains("vmix") Then

                                    ' Starting value only; the lookup below always replaces it
                                    ' before the first command.
                                    Dim vmix_id As Integer = 64
                                    ' tempname is the mixer number taken from the page text, so
                                    ' "VMix 2" gives 2. It names the mixer in every command and
                                    ' selects its base numbers.
                                    Dim tempname As String = Text.RegularExpressions.Regex.Replace(b.Text, "[^\d.]", "")
                                    Dim max_tab As Integer = 1


                                    If b.Text.ToLower.Contains("vmix") Then
                                        Dim panel As v_mix = TryCast(b.Controls(0), v_mix)
                                        ' Engine devices take their destination base from
                                        ' get_dst_from_vmix, and every other type takes it from
                                        ' get_dst_from_vmixiport.
                                        If device_type.ToLower = "engine" Then
                                            vmix_id = get_utils.get_dst_from_vmix(tempname)
                                        Else
                                            vmix_id = get_utils.get_dst_from_vmixiport(tempname)
                                        End If

                                        ' The five fader inputs get consecutive destination
                                        ' numbers. If the base is 100, faders 1 to 5 use 100 to
                                        ' 104.
                                        For max_tab = 1 To 5
                                            output_file.WriteStartElement("lwrpCommand")
                                            Dim dst_name_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_srcname"), TextBox)
                                            Dim dst_num_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_srcnum"), TextBox)
                                            ' Mixer 2 gives the quoted name "VMIX 2 in 1" for the
                                            ' first fader.
                                            Dim dst_name As String = Chr(34) & "VMIX " & tempname & " in " & max_tab & Chr(34)
                                            Dim dst_num As String = dst_num_textbox.Text
                                            Dim dst_ind As String = dst_name_textbox.Text
                                            ' A non-empty source name is appended as "
                                            ' &lt;name&gt;". WriteRaw inserts text unchanged, so
                                            ' the file holds real entities and a reader gets "
                                            ' <name>" inside the ADDR quotes. This suffix is the
                                            ' only escaping applied to these raw commands.
                                            If dst_ind <> "" Then
                                                dst_ind = " &lt;" & dst_ind & "&gt;"
                                            End If
                                            output_file.WriteRaw("DST " & vmix_id & " NAME:" & dst_name & " INGN:0 ADDR:" & Chr(34) & config.utils.livewire_to_multicast(dst_num, "From Source") & dst_ind & Chr(34) & " NCHN:0 IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tempname & ".FADER_IN#" & max_tab.ToString & Chr(34))
                                            vmix_id += 1
                                            output_file.WriteEndElement()
                                        Next
                                        ' Outputs start again from the source base. vmix_id is not
                                        ' reset after this loop, so the five fader outputs take
                                        ' base to base+4 and the sub output takes base+5. For
                                        ' example, a base of 200 gives 200 to 204 for the faders
                                        ' and 205 for the sub.
                                        vmix_id = get_utils.get_src_from_vmix(tempname)
                                        max_tab = 1
                                        For max_tab = 1 To 5
                                            output_file.WriteStartElement("lwrpCommand")
                                            Dim dst_name_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_outsrcnam"), TextBox)
                                            Dim dst_num_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_outsrcnum"), TextBox)
                                            Dim dst_type_combo As ComboBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_outsrctype"), ComboBox)
                                            Dim src_gain_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_gain"), TextBox)

                                            Dim dst_name As String = dst_name_textbox.Text
                                            Dim dst_num As String = dst_num_textbox.Text
                                            Dim dst_gain As String = src_gain_textbox.Text
                                            Dim dst_type As String = dst_type_combo.Text

                                            ' Output sources are fixed to RTPE:1, two channels,
                                            ' SHAB:0, FASM:1 and RTPB:0. Only name, address,
                                            ' stream type and gain come from the panel, and IO
                                            ' points at fader output N.
                                            output_file.WriteRaw("SRC " & vmix_id & " PSNM:" & Chr(34) & dst_name & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & config.utils.livewire_to_multicast(dst_num, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & config.utils.get_streamtype_value(dst_type) & " INGN:" & dst_gain & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tempname & ".FADER_OUT#" & max_tab.ToString & Chr(34))
                                            vmix_id += 1
                                            output_file.WriteEndElement()
                                        Next

                                        ' The single sub output uses the vmix_sub_ controls, a
                                        ' fixed gain of 0 and the SUB_OUT port.
                                        Dim dst_name_textbox2 As TextBox = TryCast(panel.Controls("vmix_sub_name"), TextBox)
                                        Dim dst_num_textbox2 As TextBox = TryCast(panel.Controls("vmix_sub_srcnum"), TextBox)
                                        Dim dst_type_combo2 As ComboBox = TryCast(panel.Controls("vmix_sub_outsrctype"), ComboBox)
                                        Dim dst_name2 As String = dst_name_textbox2.Text
                                        Dim dst_num2 As String = dst_num_textbox2.Text
                                        Dim dst_type2 As String = dst_type_combo2.Text
                                        output_file.WriteStartElement("lwrpCommand")
                                        output_file.WriteRaw("SRC " & vmix_id & " PSNM:" & Chr(34) & dst_name2 & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & config.utils.livewire_to_multicast(dst_num2, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & config.utils.get_streamtype_value(dst_type2) & " INGN:0" & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMIX.SUB#" & tempname & ".SUB_OUT" & Chr(34))
                                        output_file.WriteEndElement()


                                        ' One VMIX state command per fader: fade times and gain
                                        ' come from the text boxes, STATE is ON when the fader's
                                        ' _on radio inside vmixN_panel is checked and OFF
                                        ' otherwise, and INPUT is the vmixN_ip selection.
                                        For max_tab = 1 To 5
                                            Dim dst_upfade_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_fadeup"), TextBox)
                                            Dim dst_downfade_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_fadedown"), TextBox)
                                            Dim src_gain_textbox As TextBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_gain"), TextBox)
                                            Dim status_panel As Panel = TryCast(panel.Controls("vmix" & max_tab.ToString & "_panel"), Panel)
                                            Dim on_radio As RadioButton = TryCast(status_panel.Controls("vmix" & max_tab.ToString & "_on"), RadioButton)
                                            Dim control_input As ComboBox = TryCast(panel.Controls("vmix" & max_tab.ToString & "_ip"), ComboBox)

                                            Dim state As String
                                            If on_radio.Checked = True Then
                                                state = "ON"
                                            Else
                                                state = "OFF"
                                            End If
                                            output_file.WriteStartElement("lwrpCommand")
                                            ' Each vmixN_ip combo needs a selection. A Nothing
                                            ' SelectedItem throws here, and the Catch ends the
                                            ' save.
                                            output_file.WriteRaw("VMIX " & tempname & " FADER:" & max_tab.ToString & " TIMEUP:" & dst_upfade_textbox.Text & " TIMEDOWN:" & dst_downfade_textbox.Text & " GAIN:" & src_gain_textbox.Text & " STATE:" & state & " INPUT:" & control_input.SelectedItem.ToString)
                                            output_file.WriteEndElement()
                                        Next
                                    End If
                                ElseIf b.Text.ToLower.Contains("vmode") Then
                                    ' Every row yields two commands, with all SRC lines written
                                    ' first and then all DST lines. SRC uses cells 0, 8, 9 and 10
                                    ' plus the mode number in cell 2 for the .OUT port. DST uses
                                    ' cells 1, 2, 4 and 5 for the .IN port.
                                    Dim panel As v_mode = TryCast(b.Controls("v_mode"), v_mode)
                                    Dim table As DataGridView = panel.DataGridView1
                                    For Each row As DataGridViewRow In table.Rows
                                        output_file.WriteStartElement("lwrpCommand")
                                        output_file.WriteRaw("SRC " & row.Cells(0).Value & " PSNM:" & Chr(34) & row.Cells(8).Value & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & config.utils.livewire_to_multicast(row.Cells(9).Value, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & config.utils.get_streamtype_value(row.Cells(10).Value) & " INGN:0" & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMODE#" & row.Cells(2).Value & ".OUT" & Chr(34))
                                        output_file.WriteEndElement()
                                    Next
                                    For Each row As DataGridViewRow In table.Rows
                                        Dim opt As String = ""
                                        output_file.WriteStartElement("lwrpCommand")
                                        ' A cell with no value compares equal to "" under VB's
                                        ' rules for comparing objects, so it adds no suffix. Any
                                        ' other value is appended as an entity-escaped suffix and
                                        ' written raw, as in the vmix branch.
                                        If row.Cells(4).Value <> "" Then
                                            opt = " &lt;" & row.Cells(4).Value & "&gt;"
                                        End If
                                        output_file.WriteRaw("DST " & row.Cells(1).Value & " NAME:" & Chr(34) & "Vmode " & row.Cells(2).Value & Chr(34) & " INGN:0" & " ADDR:" & Chr(34) & config.utils.livewire_to_multicast(row.Cells(5).Value, "From Source") & opt & Chr(34) & " NCHN:0 IO:" & Chr(34) & "lwcp://VMODE#" & row.Cells(2).Value & ".IN" & Chr(34))
                                        output_file.WriteEndElement()
                                    Next

                                End If

                            End If
                        Next

                    Next
                    ' Mixer table in the same attribute form that save_devices_config writes.
                    output_file.WriteStartElement("Mixers")

                    For Each kvp As KeyValuePair(Of Integer, List(Of Tuple(Of Integer, Integer))) In device.mixers
                        output_file.WriteStartElement("Mixer")
                        output_file.WriteAttributeString("Number", kvp.Key.ToString())

                        For Each tuple As Tuple(Of Integer, Integer) In kvp.Value
                            output_file.WriteStartElement("MixPoint")
                            output_file.WriteAttributeString("Point", tuple.Item1.ToString())
                            output_file.WriteAttributeString("Gain", tuple.Item2.ToString())
                            output_file.WriteEndElement() ' Close the MixPoint element
                        Next

                        output_file.WriteEndElement() ' Close the individual Mixer element
                    Next

                    output_file.WriteEndElement() ' Close the Mixers element
                Next

                output_file.WriteEndElement()
                output_file.Close()
            End If
            ' Runs whether or not a file was saved. The template list is cleared and refilled from
            ' config_location for the device type selected in axiadevice.
            MainForm.f.device_temp.Items.Clear()
            MainForm.f.PopulateDeviceConfig(MainForm.f.GetDeviceConfigTemplate(MainForm.f.config_location, MainForm.f.axiadevice.SelectedItem), MainForm.f.config_location)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a saved Devices file, lets the user pick devices in device_load, removes all current
    ''' devices and servers, and rebuilds each picked device. An online load first makes sure every
    ''' picked address exists on the chosen interface, adding missing ones when running with
    ''' administrator rights. An offline load skips that step and keeps every device in config mode.
    ''' Devices are matched to the dialog's list by the guid stored in the file.
    ''' </summary>
    Public Shared Sub load_devices_config(offline As Boolean) ' true = offline mode -false online mode

        Dim ip As String
        Dim dns As String
        Dim show As Boolean
        Dim device_type As String
        Try
            Dim address_ok As Integer = 0
            Dim devicecount As Integer = 0
            Dim loadproperty As deviceloadproperty = Nothing
            Dim add_ip_list As New List(Of String)
            Dim add_subnet_list As New List(Of String)
            Dim new_ip As Boolean = False
            MainForm.f.config_load.InitialDirectory = My.Application.Info.DirectoryPath & "\VirtualConfigs"
            If MainForm.f.config_load.ShowDialog() = DialogResult.OK Then

                ' device_load receives the file and the selected network card's text. Its
                ' device_list, _interface and subnet_mask drive the rest of the load.
                Dim load As New device_load(MainForm.f.config_load.FileName, MainForm.f.nic_combobox.SelectedItem.ToString)
                If load.ShowDialog() = DialogResult.OK Then

                    Dim load_list = load.device_list
                    ' Removal happens before the file is parsed, the device limit is checked and
                    ' addresses are set up. A return from any of those steps therefore leaves no
                    ' devices loaded.
                    MainForm.f.clear_device("ALL")
                    MainForm.f.stop_server("ALL")

                    Dim config As New XmlDocument
                    ' Declared as String, so assigning True or False stores the text "True" or
                    ' "False"; the test further down converts it back.
                    Dim enableconfig As String = False
                    config.Load(MainForm.f.config_load.FileName)
                    Dim nodes As XmlNodeList = config.SelectNodes("/Devices/Device")
                    ' startthreads stays False while devices are added. It is set back to True,
                    ' followed by startadvd, once the loop ends.
                    MainForm.f.startthreads = False
                    ' A limit of "-1" means no limit. The count covers every Device element in the
                    ' file, including ones not chosen in the dialog. For example, with a limit of
                    ' 4, a file holding 5 devices is refused even if only 2 are picked.
                    If MainForm.f.maxdevicecount <> "-1" And nodes.Count > MainForm.f.maxdevicecount Then
                        MsgBox("Failed to Load Device Config - Loaded Devices is greater then allowed. Allowed Device Count = " & MainForm.f.maxdevicecount)
                        Exit Sub
                    End If
                    'Check if IP's Availible
                    If offline = False Then

                        ' Starts from the addresses already on the interface and appends each
                        ' picked address not yet present. SetIP therefore receives the full list,
                        ' old and new addresses, with one copy of load.subnet_mask per address.
                        add_ip_list = get_utils.getCurrentIPList(load._interface)
                        For Each device_l In load_list
                            If add_ip_list.Contains(device_l.ip) = False Then
                                add_ip_list.Add(device_l.ip)
                                new_ip = True
                            End If
                        Next

                        For index = 0 To add_ip_list.Count - 1
                            add_subnet_list.Add(load.subnet_mask)
                        Next
                        If new_ip = True Then
                            ' Adding addresses requires administrator rights. Without them, or
                            ' when SetIP returns anything but zero, the load stops here.
                            If (get_utils.IsAdministrator) Then
                                Dim response = iprobe.SetIP(add_ip_list, load._interface, add_subnet_list)

                                If response <> 0 Then
                                    Exit Sub
                                End If
                            Else
                                MsgBox("New IP Address Has Been Found, In Order to Add New Address's You Must Run VDM as an Administrator.")
                                Exit Sub
                            End If

                        End If

                        ' A modal loading_bar is shown on every online load, whether or not
                        ' addresses were added, before any device is created.
                        Dim loader As New loading_bar(0, 30)

                        loader.StartPosition = FormStartPosition.CenterParent
                        loader.ShowDialog()
                    End If
                    ' One step per Device element, so elements that are skipped below still
                    ' advance the bar.
                    MainForm.f.ToolStripProgressBar1.Maximum = nodes.Count()
                    MainForm.f.ToolStripProgressBar1.Value = 0

                    For Each cfg As XmlNode In nodes


                        MainForm.f.ToolStripProgressBar1.Value += 1
                        loadproperty = Nothing
                        ' The file's guid serves only as a key into the dialog's list. A Device
                        ' element with no guid, or with a guid that was not chosen, leaves
                        ' loadproperty Nothing and is skipped. Under Option Compare Text this
                        ' match ignores case.
                        If cfg.SelectSingleNode("guid") IsNot Nothing Then
                            If load_list.Any(Function(q) q.guid = cfg.SelectSingleNode("guid").InnerText) Then
                                Dim firstdevice = load_list.FirstOrDefault(Function(q) q.guid = cfg.SelectSingleNode("guid").InnerText)
                                If firstdevice IsNot Nothing Then
                                    loadproperty = firstdevice
                                End If

                            End If
                        End If
                        If loadproperty Is Nothing Then

                        Else

                            devicecount += 1
                            Dim virt_dev As New Device
                            ip = cfg.SelectSingleNode("ip").InnerText

                            ' "Config Only", in any letter case, marks a device without an
                            ' address: devicestate is False and, further down, the device stays in
                            ' config mode.
                            If ip = "Config Only" Then
                                enableconfig = True
                                virt_dev.devicestate = False
                            Else
                                enableconfig = False
                                virt_dev.devicestate = True
                            End If
                            ' Or evaluates both sides, so check_ip_avail runs even on an offline
                            ' load, where its result makes no difference.
                            If MainForm.f.check_ip_avail(ip) = True Or offline = True Then
                                address_ok = 1
                            Else
                                address_ok = 0
                            End If

                            Dim ver As String = cfg.SelectSingleNode("ver").InnerText
                            ' The show flag comes from the dialog's entry, not from the show
                            ' element in the file.
                            show = (loadproperty.show)
                            dns = cfg.SelectSingleNode("dns").InnerText
                            device_type = cfg.SelectSingleNode("device_type").InnerText
                            virt_dev.devicetype = device_type

                            Try
                                ' configval and devicetabconfig both take the parsed value. An
                                ' empty or non-numeric params throws, and the tab configuration
                                ' falls back to findcommondevice for the device type; configval
                                ' then keeps the value the new Device started with.
                                virt_dev.configval = CInt(cfg.SelectSingleNode("params").InnerText)
                                virt_dev.devicetabconfig = virt_dev.configval
                            Catch ex As Exception
                                If findcommondevice(device_type) > 0 Then 'look for a common config
                                    virt_dev.devicetabconfig = findcommondevice(device_type) 'assign it the common config

                                Else
                                    MsgBox("Device does not have Tab Config - Please Select Tabs")
                                    Dim show_tabconfig As New tab_config(dns, dns, ip, cfg)

                                    If show_tabconfig.ShowDialog = DialogResult.OK Then
                                        virt_dev.devicetabconfig = show_tabconfig.MyData

                                    Else
                                        ' 255 - 192 is 63, the same as &H3F, which is also the
                                        ' value findcommondevice returns when no name matches.
                                        virt_dev.devicetabconfig = 255 - 192 ' this is default
                                    End If
                                End If

                            End Try

                            If address_ok = 1 Then
                                ' config_mode is False only for an online load of a device with a
                                ' real address. Offline loads and Config Only devices stay in
                                ' config mode.
                                If offline = False And enableconfig = False Then
                                    virt_dev.config_mode = False
                                Else
                                    virt_dev.config_mode = True

                                End If

                                ' DEVN is read as a plain value, and PRODUCT and MODEL as quoted
                                ' values, from the saved ver string.
                                virt_dev.devn = get_utils.get_lwrpval(ver, "DEVN")
                                virt_dev.product = get_utils.get_lwrpquotes(ver, "PRODUCT")
                                virt_dev.model = get_utils.get_lwrpquotes(ver, "MODEL")
                                virt_dev.ip = ip
                                virt_dev.dns = dns
                                virt_dev.ver = ver

                                ' A fresh guid is made on every load, so the guid written by the
                                ' next save differs from the one in this file.
                                virt_dev.guid = Guid.NewGuid.ToString
                                MainForm.f.ToolStripStatusLabel1.Text = "Loading Device - " & dns
                                If offline = False Then
                                    ' Two server threads per device start only on an online load,
                                    ' each receiving virt_dev. The BeginServer and BeginServer4010
                                    ' fields are overwritten for each device, so afterwards they
                                    ' refer to the last device's threads.
                                    MainForm.f.BeginServer = New Threading.Thread(AddressOf MainForm.f.ServerBegin)
                                    MainForm.f.BeginServer.Start(virt_dev)
                                    MainForm.f.BeginServer4010 = New Threading.Thread(AddressOf MainForm.f.ServerBegin4010)
                                    MainForm.f.BeginServer4010.Start(virt_dev)
                                End If

                                ' AddDevice runs before the loaders because each loader looks up
                                ' its tab page by name in virt_dev.tabcontrol. Every loader
                                ' catches its own errors, so a missing tab or a bad section leaves
                                ' only that section unloaded.
                                MainForm.f.AddDevice(ip, dns, device_type, 1, virt_dev, "", show, Nothing)

                                load_mcast(cfg.SelectNodes("mcastgpio"), virt_dev.tabcontrol)

                                load_sources(cfg.SelectNodes("sources"), virt_dev.tabcontrol)

                                load_lcd_panels(cfg.SelectNodes("lcdpanel"), virt_dev.tabcontrol)

                                load_destinations(cfg.SelectNodes("destinations"), virt_dev.tabcontrol)


                                load_meters(cfg.SelectNodes("metercheck"), virt_dev.tabcontrol)

                                load_stream(cfg.SelectNodes("streamcheck"), virt_dev.tabcontrol)


                                load_gpi(cfg.SelectNodes("gpi"), virt_dev.tabcontrol)


                                load_gpo(cfg.SelectNodes("gpo"), virt_dev.tabcontrol)

                                ' PDM values are restored only when the device's config has pdm
                                ' set.
                                If virt_dev.config.pdm = True Then
                                    load_pdm(cfg.SelectNodes("pdm"), virt_dev.tabcontrol)
                                End If

                                load_vmix(cfg.SelectNodes("enginevmix"), virt_dev.tabcontrol)

                                'load vmode
                                load_vmode(cfg.SelectNodes("vmode"), virt_dev.tabcontrol)
                                'load console
                                load_console_nodes(cfg.SelectNodes("console"), virt_dev.tabcontrol)
                                load_consolesource_nodes(cfg.SelectNodes("consolesrc"), virt_dev.tabcontrol)
                                load_tzd_nodes(cfg.SelectNodes("tzd"), virt_dev.tabcontrol)
                                load_encoder_nodes(cfg.SelectNodes("encoder"), virt_dev.tabcontrol)
                                load_decoder_nodes(cfg.SelectNodes("decoder"), virt_dev.tabcontrol)
                                load_gpio_nodes(cfg.SelectNodes("gpio"), virt_dev.tabcontrol)
                                load_mixers(cfg.SelectNodes("Mixers"), virt_dev)

                            Else
                                ' Devices whose address check failed are added in config mode.
                                ' This branch shows "No Address" for an empty address. Unlike the
                                ' branch above, the console source lists are not loaded here.
                                virt_dev.devicestate = False
                                ' This branch repeats the loader sequence of the branch above,
                                ' with the device forced into config mode.
                                virt_dev.config_mode = True
                                virt_dev.devn = get_utils.get_lwrpval(ver, "DEVN")
                                virt_dev.product = get_utils.get_lwrpquotes(ver, "PRODUCT")
                                virt_dev.model = get_utils.get_lwrpquotes(ver, "MODEL")
                                If ip = "" Then
                                    virt_dev.ip = "No Address"
                                Else
                                    virt_dev.ip = ip
                                End If

                                virt_dev.dns = dns
                                virt_dev.ver = ver
                                MainForm.f.ToolStripStatusLabel1.Text = "Loading Device - " & dns
                                virt_dev.guid = Guid.NewGuid.ToString
                                ip = virt_dev.guid
                                MainForm.f.AddDevice(virt_dev.ip, dns, device_type, 1, virt_dev, "", show, Nothing)
                                load_mcast(cfg.SelectNodes("mcastgpio"), virt_dev.tabcontrol)

                                load_sources(cfg.SelectNodes("sources"), virt_dev.tabcontrol)

                                load_lcd_panels(cfg.SelectNodes("lcdpanel"), virt_dev.tabcontrol)

                                load_destinations(cfg.SelectNodes("destinations"), virt_dev.tabcontrol)


                                load_meters(cfg.SelectNodes("metercheck"), virt_dev.tabcontrol)

                                load_stream(cfg.SelectNodes("streamcheck"), virt_dev.tabcontrol)
                                load_gpi(cfg.SelectNodes("gpi"), virt_dev.tabcontrol)
                                load_gpo(cfg.SelectNodes("gpo"), virt_dev.tabcontrol)

                                'load the pdm
                                If virt_dev.config.pdm = True Then
                                    load_pdm(cfg.SelectNodes("pdm"), virt_dev.tabcontrol)
                                End If


                                load_vmix(cfg.SelectNodes("enginevmix"), virt_dev.tabcontrol)

                                'load vmode
                                load_vmode(cfg.SelectNodes("vmode"), virt_dev.tabcontrol)
                                'load console
                                load_console_nodes(cfg.SelectNodes("console"), virt_dev.tabcontrol)
                                load_tzd_nodes(cfg.SelectNodes("tzd"), virt_dev.tabcontrol)
                                load_encoder_nodes(cfg.SelectNodes("encoder"), virt_dev.tabcontrol)
                                load_decoder_nodes(cfg.SelectNodes("decoder"), virt_dev.tabcontrol)
                                load_gpio_nodes(cfg.SelectNodes("gpio"), virt_dev.tabcontrol)
                                load_mixers(cfg.SelectNodes("Mixers"), virt_dev)
                            End If
                            ' DoEvents lets the form repaint and the progress bar move between
                            ' devices.
                            Application.DoEvents()

                        End If

                    Next
                    MainForm.f.startthreads = True
                    MainForm.f.startadvd()

                    ' devicecount counts every matched device, whether or not its address check
                    ' passed.
                    MainForm.f.ToolStripStatusLabel1.Text = "Loaded " & devicecount.ToString & " Devices"

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Gives a default tab configuration value for a device type name, used when a saved params
    ''' value cannot be parsed. Tests run in order on the lowercased name and the first match wins.
    ''' "iporthd" is tested before "iport", which it contains, so "iPortHD" gives &amp;H3DFB while
    ''' "iport ho" gives &amp;H3D7B. Only quasar needs an exact match; every other test is a
    ''' substring test. Every branch returns a positive value, 63 when nothing matches.
    ''' </summary>
    Public Shared Function findcommondevice(device As String) As Integer
        If device.ToLower.Contains("iporthd") Then
            Return &H3DFB
        ElseIf device.ToLower.Contains("zephyr_connect") Then
            Return &H3DFB
        ElseIf device.ToLower.Contains("iport") Then ' iport,iport ho
            Return &H3D7B
        ElseIf device.ToLower.Contains("engine") Then
            Return &HC3FB
        ElseIf device.ToLower.Contains("fusion") Then
            Return &HC3FB
        ElseIf device.ToLower.Equals("quasar") Then 'quasar
            Return &HFF
        ElseIf device.ToLower.Contains("element") Then
            Return &HC23B
        ElseIf device.ToLower.Contains("livewire_driver") Then
            Return &H3F
        ElseIf device.ToLower.Contains("hp202") Then
            Return &H403F
        ElseIf device.ToLower.Contains("hp404") Then
            Return &H3F
        ElseIf device.ToLower.Contains("aes") Then
            Return &H3F
        ElseIf device.ToLower.Contains("analog") Then
            Return &H3F
        ElseIf device.ToLower.Contains("gpio") Then
            Return &H33
        ElseIf device.ToLower.Contains("micnode") Then
            Return &H3F
        ElseIf device.ToLower.Contains("router") Then
            Return &H3F
        ElseIf device.ToLower.Contains("omnia8x") Then
            Return &H3F
        ElseIf device.ToLower.Contains("pdm") Then
            Return &H1003F
        ElseIf device.ToLower.Contains("qor") Then
            Return &H23F
        ElseIf device.ToLower.Contains("micproc") Then
            Return &H3F
        ElseIf device.ToLower.Contains("switch") Then
            Return &H30
        ElseIf device.ToLower.Contains("sdi") Then
            Return &H3F
        ElseIf device.ToLower.Contains("mixednode") Then
            Return &H3F
        ElseIf device.ToLower.Contains("lcpanel") Then
            Return &H403B
        ElseIf device.ToLower.Contains("intercom") Then
            Return &H3F
        ElseIf device.ToLower.Contains("vx") Then
            Return &H3F
        ElseIf device.ToLower.Contains("zipone") Then
            Return &H3F
        ElseIf device.ToLower.Contains("selector") Then
            Return &H3F
        Else
            Return 63
        End If


    End Function
    ''' <summary>
    ''' Returns the ver text of the device whose guid equals ip (case-insensitive under Option
    ''' Compare Text). Returns an empty string when no device matches or the lookup throws.
    ''' </summary>
    Public Shared Function get_object_ver(ip As String) As String
        Try
            For Each device In MainForm.f.device_list
                If device.guid = ip Then
                    Return device.ver
                End If
            Next
            Return ""
        Catch ex As Exception
            Return ""
        End Try


    End Function
    ''' <summary>
    ''' Appends one sources grid row per saved sources element, without clearing existing rows.
    ''' Children are fetched by name with SelectSingleNode, which is case-sensitive, so this loader
    ''' needs Backfeed with a capital B while load_destinations looks for a lowercase backfeed. A
    ''' missing required child throws, and the empty Catch drops that row and all later ones while
    ''' keeping rows already added.
    ''' </summary>
    Public Shared Sub load_sources(node As XmlNodeList, tab_control As TabControl)
        Try

#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then
                ' The path is the sources tab page, then its first control, then that control's
                ' first control, the same layout save_devices_config relies on.
                Dim table As DataGridView = TryCast(tab_control.Controls("sources").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node
                    Dim backfeed As Boolean = False

                    Dim backfeedNode As XmlNode = o.SelectSingleNode("Backfeed")
                    If backfeedNode IsNot Nothing Then
                        ' Attempt to parse the InnerText to a Boolean
                        If Boolean.TryParse(backfeedNode.InnerText, backfeed) Then
                            ' Parsing succeeded, use the parsed value
                            backfeed = Boolean.Parse(backfeedNode.InnerText)
                        End If
                    End If

                    ' Cell order is src, sourcename, enabledstream, livewirenum, stereomono,
                    ' stream, inputgain, then the Backfeed flag, which stays False when the
                    ' element is absent or does not parse.
                    table.Rows.Add(New Object() {o.SelectSingleNode("src").InnerText, o.SelectSingleNode("sourcename").InnerText, o.SelectSingleNode("enabledstream").InnerText, o.SelectSingleNode("livewirenum").InnerText, o.SelectSingleNode("stereomono").InnerText, o.SelectSingleNode("stream").InnerText, o.SelectSingleNode("inputgain").InnerText, backfeed})
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Updates existing vmode rows rather than adding rows. A saved element is applied to each row
    ''' whose first cell equals the text of the element's first child, and its children fill that
    ''' row's cells by position. If an element's first child is empty, ChildNodes(0).ChildNodes(0)
    ''' is Nothing, the access throws, and no later elements are loaded.
    ''' </summary>
    Public Shared Sub load_vmode(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("vmode").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node

                    For Each row As DataGridViewRow In table.Rows
                        ' A late-bound comparison, so under Option Compare Text the match ignores
                        ' case.
                        If row.Cells(0).Value = o.ChildNodes(0).ChildNodes(0).Value Then
                            For i = 0 To o.ChildNodes.Count - 1
                                ' The nth child goes into the nth cell. This works because
                                ' save_devices_config writes the cells in column order.
                                row.Cells(i).Value = o.ChildNodes(i).InnerText
                            Next

                        End If
                    Next

                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Appends destination rows, reading children by name. dstname is the one field whose &amp;lt;
    ''' and &amp;gt; text is turned back into &lt; and &gt;. backfeed is optional and stays the
    ''' string "False" when absent. Unlike most loaders in this class, a failure here is shown in a
    ''' message box.
    ''' </summary>
    Public Shared Sub load_destinations(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then
                Dim d As DataGridView = TryCast(tab_control.Controls("destinations").Controls(0).Controls(0), DataGridView)

                For Each o As XmlNode In node
                    Dim backfeed As String = "False"

                    Dim backfeedNode As XmlNode = o.SelectSingleNode("backfeed")
                    If backfeedNode IsNot Nothing Then
                        backfeed = backfeedNode.InnerText
                    End If
                    ' Cell order is dst, dstname, livewirenum, backfeed, outputgain, stereomono.
                    d.Rows.Add(New Object() {o.SelectSingleNode("dst").InnerText, o.SelectSingleNode("dstname").InnerText.Replace("&lt;", "<").Replace("&gt;", ">"), o.SelectSingleNode("livewirenum").InnerText, backfeed, o.SelectSingleNode("outputgain").InnerText, o.SelectSingleNode("stereomono").InnerText})
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills existing encoder rows by position: row n takes the children of the nth encoder
    ''' element, with child t going into cell t. Rows are never added, so the grid must already have
    ''' its rows. With 3 rows and 2 elements, node(2) returns Nothing and the access throws. The
    ''' empty Catch then stops, leaving rows 0 and 1 filled and row 2 unchanged.
    ''' </summary>
    Public Shared Sub load_encoder_nodes(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("encoder").Controls(0).Controls(0), DataGridView)
                For index = 0 To table.Rows.Count - 1
                    For t = 0 To node(index).ChildNodes.Count - 1
                        table.Rows(index).Cells(t).Value = node(index).ChildNodes(t).InnerText
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same positional fill as load_encoder_nodes, for the decoder grid: the nth decoder element
    ''' fills row n, child by child.
    ''' </summary>
    Public Shared Sub load_decoder_nodes(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("decoder").Controls(0).Controls(0), DataGridView)
                For index = 0 To table.Rows.Count - 1
                    For t = 0 To node(index).ChildNodes.Count - 1
                        table.Rows(index).Cells(t).Value = node(index).ChildNodes(t).InnerText
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same positional fill for the tzd grid. Each element's children go into cells in order, and
    ''' extra rows beyond the saved elements stop the loop through the Catch.
    ''' </summary>
    Public Shared Sub load_tzd_nodes(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("tzd").Controls(0).Controls(0), DataGridView)
                For index = 0 To table.Rows.Count - 1
                    For t = 0 To node(index).ChildNodes.Count - 1
                        table.Rows(index).Cells(t).Value = node(index).ChildNodes(t).InnerText
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Clears the device's mixers, then rebuilds them from the first Mixers element. Each Mixer
    ''' element's Number attribute becomes a key, and each MixPoint child adds a (Point, Gain) pair
    ''' to that key's list. With no Mixers element, node(0) is Nothing and the mixers stay empty. A
    ''' non-integer attribute throws, and the Catch keeps whatever was parsed up to that point.
    ''' </summary>
    Public Shared Sub load_mixers(node As XmlNodeList, device As Device)
        Try
            device.mixers.Clear()
            'loop by mixers
            For Each mixer_node As XmlNode In node(0).ChildNodes
                ' Only child elements named Mixer that have attributes are used; other nodes are
                ' passed over.
                If mixer_node.Name = "Mixer" AndAlso mixer_node.Attributes IsNot Nothing Then
                    'Mixer_number
                    Dim number As Integer = Integer.Parse(mixer_node.Attributes("Number").Value)
                    device.mixers(number) = New List(Of Tuple(Of Integer, Integer))
                    For Each mixer_point As XmlNode In mixer_node.ChildNodes
                        If mixer_point.Name = "MixPoint" AndAlso mixer_point.Attributes IsNot Nothing Then
                            Dim point As Integer = Integer.Parse(mixer_point.Attributes("Point").Value)
                            Dim gain As Integer = Integer.Parse(mixer_point.Attributes("Gain").Value)
                            device.mixers(number).Add(New Tuple(Of Integer, Integer)(point, gain))
                        End If
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same positional fill for the gpio grid, writing into rows that must already exist.
    ''' </summary>
    Public Shared Sub load_gpio_nodes(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("gpio").Controls(0).Controls(0), DataGridView)
                For index = 0 To table.Rows.Count - 1
                    For t = 0 To node(index).ChildNodes.Count - 1
                        table.Rows(index).Cells(t).Value = node(index).ChildNodes(t).InnerText
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends meter rows, reading ten cells by child name: channel, left_audio, right_audio,
    ''' audio_type, clip_level, clip_time, silence_level and silence_time, then the optional
    ''' send_clip and send_low flags. The two flags stay False when missing or not a Boolean.
    ''' </summary>
    Public Shared Sub load_meters(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim table As DataGridView = TryCast(tab_control.Controls("metercheck").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node

                    Dim send_clip As Boolean = False
                    Dim send_low As Boolean = False

                    Dim send_clipNode As XmlNode = o.SelectSingleNode("send_clip")
                    If send_clipNode IsNot Nothing Then
                        ' Attempt to parse the InnerText to a Boolean
                        If Boolean.TryParse(send_clipNode.InnerText, send_clip) Then
                            ' Parsing succeeded, use the parsed value
                            send_clip = Boolean.Parse(send_clipNode.InnerText)
                        End If
                    End If

                    Dim send_lowNode As XmlNode = o.SelectSingleNode("send_low")
                    If send_lowNode IsNot Nothing Then
                        ' Attempt to parse the InnerText to a Boolean
                        If Boolean.TryParse(send_lowNode.InnerText, send_low) Then
                            ' Parsing succeeded, use the parsed value
                            send_low = Boolean.Parse(send_lowNode.InnerText)
                        End If
                    End If

                    table.Rows.Add(New Object() {o.SelectSingleNode("channel").InnerText, o.SelectSingleNode("left_audio").InnerText, o.SelectSingleNode("right_audio").InnerText, o.SelectSingleNode("audio_type").InnerText, o.SelectSingleNode("clip_level").InnerText, o.SelectSingleNode("clip_time").InnerText, o.SelectSingleNode("silence_level").InnerText, o.SelectSingleNode("silence_time").InnerText, send_clip, send_low})
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Appends one row per streamcheck element from its first two children, read by position.
    ''' </summary>
    Public Shared Sub load_stream(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                Dim table As DataGridView = TryCast(tab_control.Controls("streamcheck").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node
                    table.Rows.Add(New Object() {o.ChildNodes(0).InnerText, o.ChildNodes(1).InnerText})
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends gpi rows from the first eleven children of each element, by position. An element
    ''' with fewer children makes ChildNodes(n) Nothing, the InnerText access throws, and the rest
    ''' are skipped.
    ''' </summary>
    Public Shared Sub load_gpi(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                Dim table As DataGridView = TryCast(tab_control.Controls("gpi").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node
                    table.Rows.Add(New Object() {o.ChildNodes(0).InnerText, o.ChildNodes(1).InnerText, o.ChildNodes(2).InnerText, o.ChildNodes(3).InnerText, o.ChildNodes(4).InnerText, o.ChildNodes(5).InnerText, o.ChildNodes(6).InnerText, o.ChildNodes(7).InnerText, o.ChildNodes(8).InnerText, o.ChildNodes(9).InnerText, o.ChildNodes(10).InnerText})
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as load_gpi, but with thirteen positional children per gpo element.
    ''' </summary>
    Public Shared Sub load_gpo(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                Dim table As DataGridView = TryCast(tab_control.Controls("gpo").Controls(0).Controls(0), DataGridView)
                For Each o As XmlNode In node
                    table.Rows.Add(New Object() {o.ChildNodes(0).InnerText, o.ChildNodes(1).InnerText, o.ChildNodes(2).InnerText, o.ChildNodes(3).InnerText, o.ChildNodes(4).InnerText, o.ChildNodes(5).InnerText, o.ChildNodes(6).InnerText, o.ChildNodes(7).InnerText, o.ChildNodes(8).InnerText, o.ChildNodes(9).InnerText, o.ChildNodes(10).InnerText, o.ChildNodes(11).InnerText, o.ChildNodes(12).InnerText})
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each control on the pdm tab is treated as a Panel. Every ComboBox and NumericUpDown on it
    ''' takes the text of any saved child element with the same name, searching all pdm elements, so
    ''' with duplicate names the last match wins. The NumericUpDown receives the text through an
    ''' implicit Decimal conversion. That conversion throws for a non-number or a value outside the
    ''' control's range, ending the restore.
    ''' </summary>
    Public Shared Sub load_pdm(node As XmlNodeList, tab_control As TabControl)
        Try
            If node.Count > 0 Then
                Dim tp As TabPage
                Dim p As Panel
                tp = TryCast(tab_control.Controls("pdm"), TabPage)
                For Each c As Control In tp.Controls
                    p = TryCast(c, Panel)
                    For Each cm As Control In p.Controls

                        If TypeOf cm Is ComboBox Then
                            Dim cmb = TryCast(cm, ComboBox)
                            For Each tr As XmlNode In node
                                For Each item As XmlNode In tr
                                    If item.Name = cmb.Name Then
                                        cmb.SelectedItem = item.InnerText
                                    End If
                                Next
                            Next
                        End If

                        If TypeOf cm Is NumericUpDown Then
                            Dim num = TryCast(cm, NumericUpDown)
                            For Each tr As XmlNode In node
                                For Each item As XmlNode In tr
                                    If item.Name = num.Name Then
                                        num.Value = item.InnerText
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For each enginevmix element, the first child's text selects the tab and the v_mix control
    ''' named Vmix plus that number. Every other child is matched to a control anywhere in the panel
    ''' with Controls.Find and is used only when the name is unique. The control's exact runtime
    ''' type then decides how the text is applied, so controls of derived types are passed over.
    ''' </summary>
    Public Shared Sub load_vmix(node As XmlNodeList, tab_control As TabControl)
        Dim v As v_mix
        Dim tab As TabPage
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                For Each vmix As XmlNode In node
                    ' Lookups in a Controls collection by key ignore case, so Vmix2 here finds a
                    ' tab named vmix2.
                    tab = TryCast(tab_control.Controls("Vmix" & vmix.ChildNodes(0).ChildNodes.Item(0).Value), TabPage)
                    v = TryCast(tab.Controls("Vmix" & vmix.ChildNodes(0).ChildNodes.Item(0).Value), v_mix)
                    For Each item As XmlNode In vmix
                        Dim found = v.Controls.Find(item.Name, True)
                        If found.Length = 1 Then
                            Dim t As String = found(0).GetType.ToString
                            Select Case t
                                Case "System.Windows.Forms.RadioButton"
                                    ' Radio buttons sit inside a vmixN_panel. The digits in the
                                    ' element name select the panel, so vmix3_on gives
                                    ' vmix3_panel, and the radio is then taken from that panel by
                                    ' name.
                                    Dim p As Panel = TryCast(v.Controls.Item("vmix" & Text.RegularExpressions.Regex.Replace(item.Name, "[^\d.]", "") & "_panel"), Panel)
                                    Dim r As RadioButton = TryCast(p.Controls.Item(item.Name), RadioButton)
                                    If CBool(item.ChildNodes(0).Value) = True Then
                                        r.Checked = True
                                    Else
                                        r.Checked = False
                                    End If
                                Case "System.Windows.Forms.TextBox"
                                    ' Text boxes are taken from the v_mix control's direct
                                    ' children. An empty element leaves the existing text as it
                                    ' was.
                                    Dim t1 As TextBox = TryCast(v.Controls.Item(item.Name), TextBox)
                                    If item.HasChildNodes = True Then
                                        t1.Text = item.ChildNodes(0).Value
                                    End If
                                Case "System.Windows.Forms.ComboBox"
                                    Dim c As ComboBox = TryCast(v.Controls.Item(item.Name), ComboBox)
                                    ' An empty combo element selects "Disabled". The value is the
                                    ' item's text, which for an input selector is a VmixInput.
                                    If item.ChildNodes(0) Is Nothing Then
                                        c.SelectedItem = "Disabled"
                                    Else
                                        ' FindStringExact returns -1 when no item matches, and
                                        ' setting SelectedIndex to -1 clears the selection.
                                        c.SelectedIndex = c.FindStringExact(item.ChildNodes(0).Value)
                                    End If
                            End Select
                        End If
                    Next
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the console fader strips. For each console element it calls AddFader, then matches
    ''' each child to a fader_strip on the console_page by name. button_state switches a strip on or
    ''' off. Every other child is matched with Controls.Find and applied according to the control's
    ''' exact runtime type name.
    ''' </summary>
    Public Shared Sub load_console_nodes(node As XmlNodeList, tab_control As TabControl)
        Dim tab As TabPage
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                For Each console_node As XmlNode In node
                    tab = TryCast(tab_control.Controls("console"), TabPage)
                    Dim page = TryCast(tab.Controls("console_page"), console_page)
                    ' AddFader runs once per console element, each time with the child count of
                    ' the first console element.
                    page.AddFader(node(0).ChildNodes.Count)
                    'for each child node

                    For Each fader As XmlNode In console_node
                        Dim found As Control()
                        Dim child = TryCast(page.Controls.Item(fader.Name), fader_strip)
                        For Each item As XmlNode In fader
                            If item.Name = "button_state" Then
                                ' button_on_state is saved as the text of a Boolean, so True comes
                                ' back as "true" after ToLower.
                                If item.ChildNodes(0).Value.ToLower = "true" Then
                                    child.set_on()
                                Else
                                    child.set_off()
                                End If
                            Else
                                found = child.Controls.Find(item.Name, True)

                                If found.Length = 1 Then

                                    Dim t As String = found(0).GetType.ToString
                                    Select Case t
                                        Case "System.Windows.Forms.TextBox"
                                            Dim t1 As TextBox = TryCast(child.Controls.Item(item.Name), TextBox)
                                            If item.HasChildNodes = True Then
                                                t1.Text = item.ChildNodes(0).Value
                                            End If

                                        Case "System.Windows.Forms.CheckBox"
                                            Dim c As CheckBox = TryCast(child.Controls.Item(item.Name), CheckBox)
                                            If item.HasChildNodes = True Then
                                                ' The text True or False is converted to Boolean
                                                ' implicitly.
                                                c.Checked = item.ChildNodes(0).Value
                                            End If
                                        ' Select Case follows Option Compare Text, so "Trackbar"
                                        ' still matches the type name
                                        ' System.Windows.Forms.TrackBar.
                                        Case "System.Windows.Forms.Trackbar"
                                            Dim c As TrackBar = TryCast(child.Controls.Item(item.Name), TrackBar)
                                            If item.HasChildNodes = True Then
                                                c.Value = item.ChildNodes(0).Value
                                            End If
                                        Case "System.Windows.Forms.NumericUpDown"
                                            Dim c As NumericUpDown = TryCast(child.Controls.Item(item.Name), NumericUpDown)
                                            If item.HasChildNodes = True Then
                                                ' CInt rounds to the nearest integer, with ties
                                                ' going to the even number, so a saved 2.5 is
                                                ' restored as 2.
                                                c.Value = CInt(item.ChildNodes(0).Value)
                                            End If

                                        Case "System.Windows.Forms.ComboBox"
                                            Dim c As ComboBox = TryCast(child.Controls.Item(item.Name), ComboBox)
                                            If item.ChildNodes(0) Is Nothing Then
                                                c.SelectedItem = ""
                                            Else
                                                c.SelectedItem = item.ChildNodes(0).Value
                                            End If

                                    End Select

                                End If
                            End If
                        Next

                    Next

                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends console sources and profiles from the first consolesrc element. Children are read by
    ''' position, not by the Tag-based names the save writes: three fields per source and two per
    ''' profile. If the device has no consolesrc element, node(0) is Nothing and the empty Catch
    ''' leaves both lists unchanged.
    ''' </summary>
    Public Shared Sub load_consolesource_nodes(node As XmlNodeList, tab_control As TabControl)
        Try
            Dim sources = node(0).SelectNodes("sources/source")
            Dim profiles = node(0).SelectNodes("profiles/profile")
            Dim lst = TryCast(tab_control.Controls("consolesrc").Controls(0).Controls("ListView2"), ListView)
            For Each source As XmlNode In sources

                Dim itm As New ListViewItem(source.ChildNodes(0).InnerText)
                itm.SubItems.Add(source.ChildNodes(1).InnerText)
                itm.SubItems.Add(source.ChildNodes(2).InnerText)
                lst.Items.Add(itm)
            Next


            lst = TryCast(tab_control.Controls("consolesrc").Controls(0).Controls("profilepanel").Controls("ListView3"), ListView)
            For Each profile As XmlNode In profiles
                Debug.Print(profile.ChildNodes(0).InnerText)
                ' A profile whose first field is "-3" is skipped and not added to the list.
                If profile.ChildNodes(0).InnerText <> "-3" Then
                    Dim itm As New ListViewItem(profile.ChildNodes(0).InnerText)
                    itm.SubItems.Add(profile.ChildNodes(1).InnerText)
                    lst.Items.Add(itm)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads lcdpanel elements in one of two ways, chosen by the first child's name. When that name
    ''' contains lcd_panel_studio, every child is looked up by name anywhere on the tab, which also
    ''' reaches studio panels inside a panel_page, and its text sets NumericUpDown1. When the first
    ''' child is lcd_panel, only that child is applied. CInt rounds the text, and a value outside
    ''' the NumericUpDown's range throws and ends the restore.
    ''' </summary>
    Public Shared Sub load_lcd_panels(node As XmlNodeList, tab_control As TabControl)
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then
                Dim tab = TryCast(tab_control.Controls("lcdpanel"), TabPage)

                For Each LCD As XmlNode In node
                    If LCD.ChildNodes(0).Name.ToLower.Contains("lcd_panel_studio") Then

                        For Each child As XmlNode In LCD
                            Dim found = tab.Controls.Find(child.Name, True)
                            If found.Count > 0 Then
                                Dim lcd_control = TryCast(found(0), lcd_panel_studio)
                                lcd_control.NumericUpDown1.Value = CInt(child.ChildNodes(0).Value)
                            End If

                        Next
                    ElseIf LCD.ChildNodes(0).Name = "lcd_panel" Then
                        Dim found = tab.Controls.Find(LCD.ChildNodes(0).Name, True)
                        If found.Count > 0 Then
                            Dim lcd_control = TryCast(found(0), lcd_panel)

                            lcd_control.NumericUpDown1.Value = CInt(LCD.ChildNodes(0).ChildNodes(0).Value)

                        End If
                    End If
                Next

            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each control on the multicastgpio tab is taken as a multicast_panel. For every mcast_sender
    ''' on it, all mcastgpio elements are searched for a child with the sender's name. That child's
    ''' text_label and NumericUpDown1 entries then set the sender's label text and number; any other
    ''' saved children are ignored.
    ''' </summary>
    Public Shared Sub load_mcast(node As XmlNodeList, tab_control As TabControl)
        Dim multi As multicast_panel
        Dim tab As TabPage
        Try
#Disable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
            If node.Count > 0 Then

                tab = TryCast(tab_control.Controls("multicastgpio"), TabPage)
                For Each panel As Control In tab.Controls
                    multi = TryCast(panel, multicast_panel)
                    For Each sender As Control In multi.Controls
                        If TypeOf sender Is mcast_sender Then
                            Dim mcast = TryCast(sender, mcast_sender)
                            For Each sendernode As XmlNode In node
                                For Each child As XmlNode In sendernode
                                    If sender.Name = child.Name Then
                                        Dim label = TryCast(mcast.Controls("text_label"), TextBox)
                                        Dim num = TryCast(mcast.Controls("NumericUpDown1"), NumericUpDown)
                                        For Each item As XmlNode In child
                                            If item.Name = "text_label" Then
                                                label.Text = item.InnerText
                                            ElseIf item.Name = "NumericUpDown1" Then
                                                num.Value = CInt(item.InnerText)
                                            End If
                                        Next
                                    End If
                                Next
                            Next
                        End If
                    Next
                Next
            End If
#Enable Warning BC42016 ' Conversion from 'IEnumerator(Of Object)' to 'XmlNodeList' is not permitted.
        Catch ex As Exception

        End Try

    End Sub
End Class
