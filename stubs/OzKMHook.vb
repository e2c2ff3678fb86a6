' Stand-in for the author's global keyboard/mouse hook library (OzKMHook): a low-level global hook
' can't be had under X11, so the events come from the program's own windows through an
' Application message filter, with Point in screen coordinates.
Namespace OzKMHook

    Public Class MyHookEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public Property Point As Point
        Public Property ProcessPath As String = ""
        Public Property KeyData As Keys
    End Class

    Public Class MyKeyMouseHook
        Implements IMessageFilter, IDisposable

        Public Event LButtonDown(sender As Object, e As MyHookEventArgs)
        Public Event LButtonUp(sender As Object, e As MyHookEventArgs)
        Public Event RButtonDown(sender As Object, e As MyHookEventArgs)
        Public Event RButtonUp(sender As Object, e As MyHookEventArgs)
        Public Event MouseMove(sender As Object, e As MyHookEventArgs)
        Public Event KeyDown(sender As Object, e As MyHookEventArgs)
        Public Event KeyUp(sender As Object, e As MyHookEventArgs)

        Public Property CheckProcess As Boolean
        Public Property ButtonEvent As Boolean
        Public Property MoveEvent As Boolean
        Private _Mouse, _Key, _Added As Boolean
        Private ReadOnly _DownMods As New Dictionary(Of Integer, Keys)

        Public Property CheckMouse As Boolean
            Get
                Return _Mouse
            End Get
            Set(value As Boolean)
                _Mouse = value : Install()
            End Set
        End Property

        Public Property CheckKey As Boolean
            Get
                Return _Key
            End Get
            Set(value As Boolean)
                _Key = value : Install()
            End Set
        End Property

        Private Sub Install()
            If (_Mouse OrElse _Key) = _Added Then Return
            _Added = Not _Added
            If _Added Then Application.AddMessageFilter(Me) Else Application.RemoveMessageFilter(Me)
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Dim e As New MyHookEventArgs With {.Point = Control.MousePosition}
            If CheckProcess Then e.ProcessPath = Application.ExecutablePath
            Select Case m.Msg
                Case &H200 ' WM_MOUSEMOVE
                    If _Mouse AndAlso MoveEvent Then RaiseEvent MouseMove(Me, e)
                Case &H201 ' WM_LBUTTONDOWN
                    If _Mouse AndAlso ButtonEvent Then RaiseEvent LButtonDown(Me, e)
                Case &H202 ' WM_LBUTTONUP
                    If _Mouse AndAlso ButtonEvent Then RaiseEvent LButtonUp(Me, e)
                Case &H204 ' WM_RBUTTONDOWN
                    If _Mouse AndAlso ButtonEvent Then RaiseEvent RButtonDown(Me, e)
                Case &H205 ' WM_RBUTTONUP
                    If _Mouse AndAlso ButtonEvent Then RaiseEvent RButtonUp(Me, e)
                Case &H100, &H104 ' WM_KEYDOWN, WM_SYSKEYDOWN
                    _DownMods(m.WParam.ToInt32()) = Control.ModifierKeys
                    e.KeyData = CType(m.WParam.ToInt32(), Keys) Or Control.ModifierKeys
                    If _Key Then RaiseEvent KeyDown(Me, e)
                Case &H101, &H105 ' WM_KEYUP, WM_SYSKEYUP: with the modifiers held when the key went down
                    Dim mods As Keys = Control.ModifierKeys
                    If _DownMods.TryGetValue(m.WParam.ToInt32(), mods) Then _DownMods.Remove(m.WParam.ToInt32())
                    e.KeyData = CType(m.WParam.ToInt32(), Keys) Or mods
                    If _Key Then RaiseEvent KeyUp(Me, e)
            End Select
            Return e.Handled
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _Mouse = False : _Key = False : Install()
        End Sub
    End Class

End Namespace
