' A radio button that keeps its own checked flag in isChecked instead of the base property, and
' pushes it to the native control with BM_SETCHECK whenever the flag changes or a handle is
' created. A click with AutoCheck on sets it checked, then raises OnCheckedRequested with a
' VMIXEventArgs carrying True. Checking it runs sibling handling like a stock radio button: tab
' stops are cleared on AutoCheck siblings, only the checked button keeps one, and any other
' checked AutoCheck radio button under the same parent is unchecked.
Imports System.Runtime.InteropServices

Public Class VmixState
    Inherits RadioButton
    Private isChecked As Boolean
    Private firstfocus As Boolean = True

    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Public Shared Function SendMessage(ByVal hWnd As Integer, ByVal Msg As UInteger, ByVal wParam As Long) As Integer
    End Function

    Public Const BM_SETCHECK As Integer = 241
    Public Event OnCheckedRequested(sender As Object, e As EventArgs)
    ''' <summary>
    ''' This property hides the base Checked, so code holding a VmixState typed as RadioButton reads
    ''' the base value, not isChecked.
    ''' </summary>
    Public Property Checked As Boolean
        Get
            Return isChecked
        End Get
        Set(value As Boolean)
            ' Assigning the current value does nothing, so there is no message, repaint or
            ' CheckedChanged event.
            If Not isChecked = value Then
                isChecked = value
                ' Before the handle exists the message is skipped; OnHandleCreated sends the
                ' stored state once it does.
                If IsHandleCreated Then
                    SendMessage(Handle.ToInt32(), BM_SETCHECK, If(value, 1, 0))
                End If
                Invalidate()
                Update()
                PerformAutoUpdates(False)
                OnCheckedChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If AutoCheck Then
            Checked = True
            CheckedRequested(True)
        End If
        MyBase.OnClick(e)
    End Sub

    Public Sub New()
        isChecked = Checked
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        If IsHandleCreated Then
            SendMessage(Handle.ToInt32(), BM_SETCHECK, If(isChecked, 1, 0))
        End If
    End Sub

    Private Sub PerformAutoUpdates(ByVal tabbedInto As Boolean)
        If AutoCheck Then
            ' Every call here passes False, and the loop also meets this button itself, so with a
            ' parent present the wipe runs once.
            If firstfocus Then
                WipeTabStops(tabbedInto)
            End If
            TabStop = isChecked
            If isChecked Then
                Dim parent As Control = Me.Parent
                If parent IsNot Nothing Then
                    Dim collection As Control.ControlCollection = parent.Controls
                    For index As Integer = 0 To collection.Count - 1
                        Dim sibling As Control = collection(index)
                        If sibling IsNot Me AndAlso TypeOf sibling Is RadioButton Then
                            Dim siblingButton As RadioButton = CType(sibling, RadioButton)
                            ' A VmixState sibling is cast first because its own flag lives behind
                            ' the hiding property.
                            If siblingButton.AutoCheck AndAlso If(TypeOf siblingButton Is VmixState, DirectCast(siblingButton, VmixState).Checked, siblingButton.Checked) Then
                                Dim propertyDescriptor As System.ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(siblingButton)("Checked")
                                ' Typed as RadioButton, this assigns the base Checked property.
                                siblingButton.Checked = False
                                propertyDescriptor.SetValue(siblingButton, False)
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    Private Sub WipeTabStops(ByVal tabbedInto As Boolean)
        Dim parent As Control = Me.Parent
        If parent IsNot Nothing Then
            Dim collection As Control.ControlCollection = parent.Controls
            For index As Integer = 0 To collection.Count - 1
                Dim sibling As Control = collection(index)
                If TypeOf sibling Is RadioButton Then
                    Dim siblingButton As RadioButton = DirectCast(sibling, RadioButton)
                    If Not tabbedInto Then
                        firstfocus = False
                    End If
                    If siblingButton.AutoCheck Then
                        siblingButton.TabStop = False
                    End If
                End If
            Next
        End If
    End Sub
    Protected Overridable Sub CheckedRequested(ByVal e As Boolean)
        RaiseEvent OnCheckedRequested(Me, New VMIXEventArgs(e))
    End Sub
End Class
Public Class VMIXEventArgs
    Inherits EventArgs
    Public Value As Boolean
    Sub New(value As Boolean)
        Me.Value = value
    End Sub
End Class
