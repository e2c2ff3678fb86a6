' Replacement for the author's up-down control library (OzUD): a text box with + and - buttons
' that edits a number, a time (HH:mm:ss) or a date and time (MM/dd HH:mm) by InputType.
' For times and dates Value is yyyyMMdd.HHmmss, and IntDate/IntTime hold its two parts.
Namespace OzUD

    Public Class DateTimeChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class OzUD
        Inherits UserControl

        Public Enum EnumInputType
            Number
            Numeric
            dat_Int
            TimeED
            Time
            TimeOnly
            dat_Time
            ONLY_TOM_LIST
            DateTime
        End Enum

        Public Enum ENumValueOnEnter
            [Default]
            NONE
            valNO
            Value
            ValueEnter
            VE_EntireString
            OnlyDate
        End Enum

        Public Enum ENumCulletPosOnEnter
            [Default]
            ZERO
            Head
            posStart
            Left
            CPE_None
        End Enum

        ''' <summary>Raised whenever the value changes, by the user or by code.</summary>
        Public Event DateTimeChanged(sender As Object, e As DateTimeChangedEventArgs)

        Private ReadOnly _TB As New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None}
        Private ReadOnly _BAdd As New Button With {.Text = "+", .Dock = DockStyle.Right, .Width = 18, .FlatStyle = FlatStyle.Flat, .TabStop = False}
        Private ReadOnly _BSub As New Button With {.Text = "-", .Dock = DockStyle.Right, .Width = 18, .FlatStyle = FlatStyle.Flat, .TabStop = False}
        Private _Type As EnumInputType
        Private _Num As Decimal
        Private _Date, _Time As Integer
        Private _DecimalPlaces As Integer

        Public Property Minimum As Decimal
        Public Property Maximum As Decimal = 100
        Public Property Increment As Decimal = 1
        Public Property Preset As Decimal
        Public Property PaddingZeroLength As Integer
        Public Property ThousandsSeparator As Boolean
        Public Property InsertMode As Boolean
        Public Property AutoIncrement As Boolean
        Public Property SelectionColor As Color
        Public Property ValueOnEnter As ENumValueOnEnter
        Public Property CulletPositionOnEnter As ENumCulletPosOnEnter

        Public Sub New()
            _BAdd.FlatAppearance.BorderSize = 0
            _BSub.FlatAppearance.BorderSize = 0
            Controls.Add(_TB)
            Controls.Add(_BSub)
            Controls.Add(_BAdd)
            AddHandler _BAdd.Click, Sub() StepValue(1)
            AddHandler _BSub.Click, Sub() StepValue(-1)
            AddHandler _TB.KeyDown, AddressOf TB_KeyDown
            AddHandler _TB.Leave, Sub() TakeText()
            AddHandler _TB.MouseWheel, Sub(s, e) StepValue(Math.Sign(e.Delta))
            AllowKeyInput = False
            ShowValue()
        End Sub

        Public Property InputType As EnumInputType
            Get
                Return _Type
            End Get
            Set(value As EnumInputType)
                _Type = value
                ShowValue()
            End Set
        End Property

        Private ReadOnly Property IsNumber As Boolean
            Get
                Return _Type <= EnumInputType.TimeED
            End Get
        End Property

        Public Property Value As Decimal
            Get
                If IsNumber Then Return _Num
                Return _Date + _Time / 1000000D
            End Get
            Set(value As Decimal)
                If IsNumber Then
                    SetParts(Math.Max(Minimum, Math.Min(Maximum, value)), _Date, _Time)
                Else
                    Dim d = Decimal.Truncate(value)
                    SetParts(_Num, CInt(d), CInt(Decimal.Round((value - d) * 1000000D)))
                End If
            End Set
        End Property

        ''' <summary>The date as yyyyMMdd.</summary>
        Public Property IntDate As Integer
            Get
                Return _Date
            End Get
            Set(value As Integer)
                SetParts(_Num, value, _Time)
            End Set
        End Property

        ''' <summary>The time as HHmmss.</summary>
        Public Property IntTime As Integer
            Get
                Return _Time
            End Get
            Set(value As Integer)
                SetParts(_Num, _Date, value)
            End Set
        End Property

        Public ReadOnly Property Hour As Integer
            Get
                Return _Time \ 10000
            End Get
        End Property

        Public ReadOnly Property Minute As Integer
            Get
                Return (_Time \ 100) Mod 100
            End Get
        End Property

        Public ReadOnly Property Second As Integer
            Get
                Return _Time Mod 100
            End Get
        End Property

        Public Property DecimalPlaces As Integer
            Get
                Return _DecimalPlaces
            End Get
            Set(value As Integer)
                _DecimalPlaces = value
                ShowValue()
            End Set
        End Property

        Public Property AllowKeyInput As Boolean
            Get
                Return Not _TB.ReadOnly
            End Get
            Set(value As Boolean)
                _TB.ReadOnly = Not value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return _TB.TextAlign
            End Get
            Set(value As HorizontalAlignment)
                _TB.TextAlign = value
            End Set
        End Property

        Public Property AddButtonColor As Color
            Get
                Return _BAdd.BackColor
            End Get
            Set(value As Color)
                _BAdd.BackColor = value
            End Set
        End Property

        Public Property SubButtonColor As Color
            Get
                Return _BSub.BackColor
            End Get
            Set(value As Color)
                _BSub.BackColor = value
            End Set
        End Property

        ''' <summary>The text shown, e.g. "01:02:05".</summary>
        Public Overrides Property Text As String
            Get
                Return _TB.Text
            End Get
            Set(value As String)
                _TB.Text = value
                TakeText()
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            _TB.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            _TB.ForeColor = ForeColor
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            _TB.BackColor = If(Enabled, BackColor, SystemColors.Control)
        End Sub

        Private Sub SetParts(num As Decimal, dt As Integer, tm As Integer)
            Dim old = Value
            _Num = num : _Date = dt : _Time = tm
            ShowValue()
            ' Designer code fills the control before it is placed on its form: no event then.
            If Value <> old AndAlso Parent IsNot Nothing Then RaiseEvent DateTimeChanged(Me, New DateTimeChangedEventArgs)
        End Sub

        Private Sub ShowValue()
            Select Case True
                Case IsNumber
                    Dim s = _Num.ToString(If(ThousandsSeparator, "N", "F") & _DecimalPlaces)
                    _TB.Text = If(_Num < 0, "-" & s.TrimStart("-"c).PadLeft(PaddingZeroLength, "0"c), s.PadLeft(PaddingZeroLength, "0"c))
                Case _Type = EnumInputType.DateTime
                    _TB.Text = ((_Date \ 100) Mod 100).ToString("00") & "/" & (_Date Mod 100).ToString("00") & " " &
                               Hour.ToString("00") & ":" & Minute.ToString("00")
                Case Else
                    _TB.Text = Hour.ToString("00") & ":" & Minute.ToString("00") & ":" & Second.ToString("00")
            End Select
        End Sub

        ''' <summary>Reads typed text back into the value; text that does not parse is put back.</summary>
        Private Sub TakeText()
            Dim t = _TB.Text.Trim()
            Dim n As Decimal, d As Date
            If IsNumber Then
                If Decimal.TryParse(t, n) Then Value = n
            ElseIf _Type = EnumInputType.DateTime Then
                If Date.TryParse((_Date \ 10000).ToString("0000") & "/" & t, d) Then SetParts(_Num, CInt(d.ToString("yyyyMMdd")), CInt(d.ToString("HHmmss")))
            Else
                Dim p = t.Split(":"c)
                Dim h, m, s As Integer
                If p.Length >= 2 AndAlso Integer.TryParse(p(0), h) AndAlso Integer.TryParse(p(1), m) AndAlso
                   (p.Length = 2 OrElse Integer.TryParse(p(2), s)) AndAlso h < 24 AndAlso m < 60 AndAlso s < 60 Then
                    SetParts(_Num, _Date, h * 10000 + m * 100 + s)
                End If
            End If
            ShowValue()
        End Sub

        ''' <summary>
        ''' + and - (and the arrow keys and wheel): a number by Increment; a time or date by one unit
        ''' of the field under the caret (month, day, hour, minute or second).
        ''' </summary>
        Private Sub StepValue(dir As Integer)
            If dir = 0 Then Return
            If IsNumber Then
                Value = _Num + dir * Increment
                Return
            End If
            Dim pos = _TB.SelectionStart
            Dim dt = New Date(2000, 1, 1).AddHours(Hour).AddMinutes(Minute).AddSeconds(Second)
            Dim day = dt.Date
            If _Type = EnumInputType.DateTime Then
                If Not Date.TryParseExact(_Date.ToString("00000000"), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, day) Then day = Today
                dt = day.Add(dt.TimeOfDay)
                If pos < 3 Then
                    dt = dt.AddMonths(dir)
                ElseIf pos < 6 Then
                    dt = dt.AddDays(dir)
                Else
                    dt = If(pos < 9, dt.AddHours(dir), dt.AddMinutes(dir))
                End If
            Else
                dt = If(pos < 3, dt.AddHours(dir), If(pos < 6, dt.AddMinutes(dir), dt.AddSeconds(dir)))
                dt = day.Add(dt.TimeOfDay)
            End If
            SetParts(_Num, If(_Type = EnumInputType.DateTime, CInt(dt.ToString("yyyyMMdd")), _Date), CInt(dt.ToString("HHmmss")))
            _TB.SelectionStart = pos
        End Sub

        Private Sub TB_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Up : StepValue(1) : e.SuppressKeyPress = True
                Case Keys.Down : StepValue(-1) : e.SuppressKeyPress = True
                Case Keys.Enter : TakeText() : e.SuppressKeyPress = True
            End Select
        End Sub
    End Class

End Namespace
