''' <summary>
''' Fills the combo box from an array of objects by binding it to a list of _AR index/text pairs, so
''' the list shows each item's text and SelectedValue gives its index. An item whose string starts
''' with a number and a comma takes that number as its index; any other item keeps its whole string
''' and takes its array position.
''' </summary>
Friend Class ComboBoxEx : Inherits ComboBox

    Private _Args() As Object

    Public Sub New()
        MyBase.New()
        DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Only the first comma splits, so "3,x,y" gives index 3 and text "x,y", while "a,b" at
    ''' position 2 keeps index 2 and text "a,b"; an empty array leaves the box unchanged.
    ''' </summary>
    Public Shadows Sub AddRange(ByVal Args() As Object)
        Dim _AL As New ArrayList, _Idx, _I As Integer, _Txt, _SIdx As String
        If Args.Length > 0 Then
            _AL.Clear()
            For _I = 0 To Args.Length - 1
                _Txt = Args(_I).ToString
                If _Txt.IndexOf(",") > -1 Then
                    _SIdx = _Txt.Substring(0, _Txt.IndexOf(","))
                    If IsNumeric(_SIdx) Then
                        _Txt = _Txt.Substring(_Txt.IndexOf(",") + 1)
                        _Idx = CType(_SIdx, Integer)
                    Else
                        _SIdx = ""
                        _Txt = _Txt
                        _Idx = _I
                    End If
                Else
                    _SIdx = ""
                    _Txt = _Txt
                    _Idx = _I
                End If
                _AL.Add(New _AR(_Idx, _Txt))
            Next
            ' These names must match _AR's public Text and Index properties, or the binding fails.
            DisplayMember = "Text"
            ValueMember = "Index"
            ' A box not yet on a form binds through a context of its own (Mono fills it no later)
            If BindingContext Is Nothing Then BindingContext = New BindingContext
            ' The data source is set last, after both member names and the context are in place.
            DataSource = _AL
        End If
    End Sub
End Class
Friend Class _AR

    Private _Idx As Integer, _Txt As String

    Public Sub New(ByVal idx As Integer, ByVal txt As String)
        _Idx = idx : _Txt = txt
    End Sub

    Public Property Index() As Integer
        Get
            Return _Idx
        End Get
        Set(ByVal value As Integer)
            _Idx = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return _Txt
        End Get
        Set(ByVal value As String)
            _Txt = value
        End Set
    End Property

End Class
