''' <summary>
''' Lets the user reorder a TabControl's pages by dragging their tabs, and can detach a page into a
''' TabForm. The constructor hooks the control's mouse events, MouseDown records the tab under the
''' cursor, and MouseMove with the left button held then rearranges or detaches that tab. Position
''' checks use a native tab hit test and a computed tab-strip rectangle. sort_TreeView on MainForm.f
''' is called after each reordering swap and after a detach.
''' </summary>
Public Class TabDragger
    Private tabControl As TabControl
    ''' <summary>
    ''' Set by every MouseDown, to Nothing when no tab is hit; MouseMove and DoubleClick both act on
    ''' it.
    ''' </summary>
    Private dragTab As TabPage = Nothing
    Private _dragBehavior As TabDragBehavior = TabDragBehavior.TabDragArrange

    Public Sub New(ByVal tabControl As TabControl)
        Me.tabControl = tabControl
        AddHandler tabControl.MouseDown, New MouseEventHandler(AddressOf tabControl_MouseDown)
        AddHandler tabControl.MouseMove, New MouseEventHandler(AddressOf tabControl_MouseMove)
        AddHandler tabControl.DoubleClick, New EventHandler(AddressOf tabControl_DoubleClick)
        AddHandler tabControl.MouseUp, New MouseEventHandler(AddressOf tabControl_MouseUp)
    End Sub

    Public Sub New(ByVal tabControl As TabControl, ByVal behavior As TabDragBehavior)
        Me.New(tabControl)
        ' Runs after the chained constructor has attached the handlers, so the chosen behavior
        ' replaces the arrange default.
        _dragBehavior = behavior
    End Sub

    ''' <summary>
    ''' Reports None for multiline controls, which turns off MouseMove handling; the double-click
    ''' and drag-out checks read _dragBehavior directly instead.
    ''' </summary>
    Private ReadOnly Property DragBehavior() As TabDragBehavior
        Get
            If Not tabControl.Multiline Then
                Return _dragBehavior
            End If
            Return TabDragBehavior.None
        End Get
    End Property

    Private Sub tabControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        dragTab = TabUnderMouse()
    End Sub

    Private Sub tabControl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

    End Sub

    Private Sub tabControl_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If DragBehavior = TabDragBehavior.None Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Left Then
            If (dragTab IsNot Nothing) Then
                ' Skips a recorded tab that is no longer in this control's pages.
                If tabControl.TabPages.Contains(dragTab) Then
                    'Case Arrange
                    If (PointInTabStrip(e.Location)) Then
                        Dim tp2 As TabPage = TabUnderMouse()
                        If dragTab IsNot tp2 AndAlso Not tp2 Is Nothing Then
                            Dim index1 As Integer = tabControl.TabPages.IndexOf(dragTab)
                            Dim index2 As Integer = tabControl.TabPages.IndexOf(tp2)

                            ' Each swap exchanges the fixed slot index1 with the next slot,
                            ' rotating the tabs. With tabs A B C D, dragging D (3) onto B (1)
                            ' gives A D C B, then A D B C, so D lands at 1 and the rest shift
                            ' right.
                            If index1 > index2 Then
                                For i As Integer = index2 To index1
                                    SwapTabPages(index1, i)
                                    MainForm.f.sort_TreeView()
                                Next
                            Else
                                ' Dragging A (0) onto C (2) swaps slots 0 and 2, then 0 and 1,
                                ' producing C B A D and then B C A D, so A ends at 2.
                                For i As Integer = index2 To index1 Step -1
                                    SwapTabPages(index1, i)
                                    MainForm.f.sort_TreeView()
                                Next
                                End If
                            tabControl.SelectedTab = dragTab
                        End If
                        'Case TabDragOut
                    Else
                            ' A drag that leaves the shrunken strip rectangle opens the page in a
                            ' new TabForm.
                            If _dragBehavior = TabDragBehavior.TabDragOut Then
                                Dim tabform As TabForm = New TabForm(dragTab)
                                MainForm.f.sort_TreeView()

                            End If
                        End If

                End If
            End If
        End If
    End Sub

    Private Sub tabControl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the tab recorded by the MouseDown that came before the double click.
        If _dragBehavior = TabDragBehavior.TabDragOut Then
            Dim frmTab As TabForm

            frmTab = New TabForm(dragTab)
        End If
    End Sub

    Private Function TabUnderMouse() As TabPage
        ' The cursor position is read when the method runs and mapped to client coordinates;
        ' TCM_HITTEST returns -1 when no tab is there.
        Dim info As New NativeMethods.TCHITTESTINFO(tabControl.PointToClient(Cursor.Position))
        Dim index As Integer = NativeMethods.SendMessage(tabControl.Handle, NativeMethods.TCM_HITTEST, IntPtr.Zero, info)
        If index = -1 Then
            Return Nothing
        Else
            Return tabControl.TabPages(index)
        End If
    End Function

    Private Function PointInTabStrip(ByVal point As Point) As Boolean
        Dim stripRect As Rectangle = Rectangle.Empty
        Dim displayRect As Rectangle = tabControl.DisplayRectangle
        ' The strip is the part of the control outside DisplayRectangle on the aligned side. For
        ' Top alignment with width 400 and DisplayRectangle.Top 24, it is 400 by 24 at the origin.
        Select Case tabControl.Alignment
            Case TabAlignment.Bottom
                stripRect.Location = New Point(0, displayRect.Bottom)
                stripRect.Size = New Size(tabControl.Width, tabControl.Height - displayRect.Height)
                Exit Select
            Case TabAlignment.Left
                stripRect.Size = New Size(displayRect.Left, tabControl.Height)
                Exit Select
            Case TabAlignment.Right
                stripRect.Location = New Point(displayRect.Right, 0)
                stripRect.Size = New Size(tabControl.Width - displayRect.Width, tabControl.Height)
                Exit Select
            Case Else
                stripRect.Size = New Size(tabControl.Width, displayRect.Top)
                Exit Select
        End Select

        ' Shrinks the strip by 3 pixels on each side, so the example becomes 394 by 18 at (3,3).
        ' Points near the edge count as outside.
        stripRect.Inflate(-3, -3)
        Return stripRect.Contains(point)
    End Function

    Private Sub SwapTabPages(ByVal index1 As Integer, ByVal index2 As Integer)
        If (index1 Or index2) = -1 Then
            Exit Sub
        End If
        ' Both pages are read before either slot is written, so neither reference is lost.
        Dim tp1 As TabPage = tabControl.TabPages(index1)
        Dim tp2 As TabPage = tabControl.TabPages(index2)
        tabControl.TabPages(index1) = tp2
        tabControl.TabPages(index2) = tp1
    End Sub
End Class
