' Replacement for the author's month calendar control (OzCalendar): draws the month StartYM as six
' weeks of day cells under a title with previous/next buttons and a weekday header. Each day can be
' marked with colours, text lines and a picture until the month changes.
Namespace OzCalendar

    Public Class OzCellEventArgs
        Inherits EventArgs
        Public Property CellDate As Date
        Public Property CellFile As String
    End Class

    Public Class OzCalendarEventArgs
        Inherits EventArgs
        ''' <summary>The month shown, as yyyyMM.</summary>
        Public Property CalendarYM As Integer
    End Class

    Public Class OzCalendar
        Inherits UserControl

        Public Event CellClick(sender As Object, e As OzCellEventArgs)
        Public Event CellRightClick(sender As Object, e As OzCellEventArgs)
        Public Event CellDropFile(sender As Object, e As OzCellEventArgs)
        Public Event MonthChanged(sender As Object, e As OzCalendarEventArgs)

        Public Property ActiveDateBackColor As Color = Color.Orange
        Public Property ActiveDateColor As Color = Color.Magenta
        Public Property TodayBackColor As Color = Color.Pink
        Public Property ValidDateBackColor As Color = Color.White
        Public Property InvalidDateBackColor As Color = Color.Gray
        Public Property InvalidDateForeColor As Color = Color.LightGray
        Public Property InvalidSaturdayForeColor As Color = Color.MidnightBlue
        Public Property InvalidSundayForeColor As Color = Color.DarkRed
        Public Property SaturdayForeColor As Color = Color.Blue
        Public Property SundayForeColor As Color = Color.Red
        Public Property DateForeColor As Color = Color.Black
        Public Property DateShadowColor As Color = Color.White
        Public Property HeaderBackColor As Color = Color.LightGray
        Public Property HeaderForeColor As Color = Color.Black
        Public Property TitleBackColor As Color = Color.Blue
        Public Property TitleForeColor As Color = Color.White
        Public Property SeparatorColor As Color = Color.LightGray
        Public Property DateFont As Font = SystemFonts.DefaultFont
        Public Property TextFont As Font = SystemFonts.DefaultFont
        Public Property TitleFont As Font = SystemFonts.DefaultFont
        Public Property MarkFont As Font = SystemFonts.DefaultFont
        Public Property HeaderFont As Font = SystemFonts.DefaultFont
        Public Property EnableActiveDateBackColor As Boolean
        Public Property EnableTodayBackColor As Boolean
        Public Property DateShadowEnabled As Boolean
        Public Property DoubleClickEnabled As Boolean
        Public Property ShowToolTip As Boolean
        Public Property AllowImageDrop As Boolean
        Public Property CellImageOuterFit As Boolean
        Public Property CellImageOverColor As Boolean
        Public Property BackImageOuterFit As Boolean
        Public Property ButtonVisible As Boolean = True
        Public Property GridEnabled As Boolean
        Public Property HolidayText As Boolean
        Public Property HorizontalLineOnly As Boolean
        Public Property VerticalLineOnly As Boolean
        Public Property JapaneseCalendar As Boolean
        Public Property JapaneseHeader As Boolean
        Public Property MultiSelect As Boolean
        Public Property PrintKeyEnabled As Boolean
        Public Property SundayStart As Boolean = True
        Public Property BackImageFile As String
        Public Property MaxCals As Integer = 1
        Public Property MaxColumns As Integer = 1
        Public Property MaxRows As Integer = 1
        Public Property SeparatorWidth As Integer = 1
        Public Property MonthOrientation As Orientation
        ''' <summary>Cell background opacity in percent.</summary>
        Public Property Opacity As Short = 100
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter

        Private _StartYM As Integer
        Private _Active As Date = Today
        Private ReadOnly _Back As New Dictionary(Of Date, Color)
        Private ReadOnly _DateCol As New Dictionary(Of Date, Color)
        Private ReadOnly _ForeCol As New Dictionary(Of Date, Color)
        Private ReadOnly _Texts As New Dictionary(Of Date, List(Of String))
        Private ReadOnly _Images As New Dictionary(Of Date, String)

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            StartYM = Today.Year * 100 + Today.Month
        End Sub

        ''' <summary>The month shown, as yyyyMM; changing it clears the day marks.</summary>
        Public Property StartYM As Integer
            Get
                Return _StartYM
            End Get
            Set(value As Integer)
                _StartYM = value
                _Back.Clear() : _DateCol.Clear() : _ForeCol.Clear() : _Texts.Clear() : _Images.Clear()
                Invalidate()
            End Set
        End Property

        Public Property ActiveDate As Date
            Get
                Return _Active
            End Get
            Set(value As Date)
                _Active = value.Date
                Invalidate()
            End Set
        End Property

        ''' <summary>The first day shown.</summary>
        Public ReadOnly Property MinDate As Date
            Get
                Dim first As New Date(_StartYM \ 100, _StartYM Mod 100, 1)
                Dim back = (CInt(first.DayOfWeek) - If(SundayStart, 0, 1) + 7) Mod 7
                Return first.AddDays(-back)
            End Get
        End Property

        ''' <summary>The last day shown.</summary>
        Public ReadOnly Property MaxDate As Date
            Get
                Return MinDate.AddDays(41)
            End Get
        End Property

        Public Sub SetBackColor(day As Date, col As Color, refresh As Boolean)
            _Back(day.Date) = col : Invalidate()
        End Sub

        Public Sub SetDateColor(day As Date, col As Color)
            _DateCol(day.Date) = col : Invalidate()
        End Sub

        Public Sub SetForeColor(day As Date, col As Color)
            _ForeCol(day.Date) = col : Invalidate()
        End Sub

        Public Sub SetForeImage(day As Date, file As String)
            _Images(day.Date) = file : Invalidate()
        End Sub

        ''' <summary>Adds a text line to the day (newLine False joins it to the last line).</summary>
        Public Sub AppendText(day As Date, text As String, newLine As Boolean)
            If Not _Texts.ContainsKey(day.Date) Then _Texts(day.Date) = New List(Of String)
            Dim l = _Texts(day.Date)
            If newLine OrElse l.Count = 0 Then l.Add(text) Else l(l.Count - 1) &= text
            Invalidate()
        End Sub

        Private ReadOnly Property TitleH As Integer
            Get
                Return TitleFont.Height + 8
            End Get
        End Property

        Private ReadOnly Property HeaderH As Integer
            Get
                Return HeaderFont.Height + 4
            End Get
        End Property

        Private Function CellRect(i As Integer) As RectangleF
            Dim w = Width / 7.0F, h = (Height - TitleH - HeaderH) / 6.0F
            Return New RectangleF((i Mod 7) * w, TitleH + HeaderH + (i \ 7) * h, w, h)
        End Function

        Private Function PrevButton() As Rectangle
            Return New Rectangle(2, 2, TitleH * 2, TitleH - 4)
        End Function

        Private Function NextButton() As Rectangle
            Return New Rectangle(Width - TitleH * 2 - 2, 2, TitleH * 2, TitleH - 4)
        End Function

        Private Function Alpha(c As Color) As Color
            Return Color.FromArgb(CInt(c.A * Math.Max(0, Math.Min(100, CInt(Opacity))) / 100), c)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim month As New Date(_StartYM \ 100, _StartYM Mod 100, 1)
            If Not String.IsNullOrEmpty(BackImageFile) AndAlso File.Exists(BackImageFile) Then
                Using fs = File.OpenRead(BackImageFile), img = Image.FromStream(fs)
                    g.DrawImage(img, ClientRectangle)
                End Using
            End If
            ' タイトルと前後ボタン
            Using br As New SolidBrush(TitleBackColor), fb As New SolidBrush(TitleForeColor)
                g.FillRectangle(br, 0, 0, Width, TitleH)
                Dim title = If(JapaneseCalendar, month.ToString("yyyy年M月"), month.ToString("MMMM yyyy"))
                Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(title, TitleFont, fb, New RectangleF(0, 0, Width, TitleH), sf)
                If ButtonVisible Then
                    g.DrawString("◀", TitleFont, fb, PrevButton(), sf)
                    g.DrawString("▶", TitleFont, fb, NextButton(), sf)
                End If
            End Using
            ' 曜日ヘッダー
            Dim names = If(JapaneseHeader, {"日", "月", "火", "水", "木", "金", "土"}, {"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"})
            Using br As New SolidBrush(HeaderBackColor)
                g.FillRectangle(br, 0, TitleH, Width, HeaderH)
            End Using
            For c = 0 To 6
                Dim dow = (c + If(SundayStart, 0, 1)) Mod 7
                Using fb As New SolidBrush(If(dow = 0, SundayForeColor, If(dow = 6, SaturdayForeColor, HeaderForeColor)))
                    g.DrawString(names(dow), HeaderFont, fb, New RectangleF(c * Width / 7.0F, TitleH, Width / 7.0F, HeaderH),
                                 New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
                End Using
            Next
            ' 日付のセル
            For i = 0 To 41
                Dim day = MinDate.AddDays(i)
                Dim r = CellRect(i)
                Dim inMonth = day.Month = month.Month
                Dim back = If(inMonth, ValidDateBackColor, InvalidDateBackColor)
                If _Back.ContainsKey(day) Then back = _Back(day)
                If EnableTodayBackColor AndAlso day = Today Then back = TodayBackColor
                If EnableActiveDateBackColor AndAlso day = _Active Then back = ActiveDateBackColor
                Using br As New SolidBrush(Alpha(back))
                    g.FillRectangle(br, r)
                End Using
                If _Images.ContainsKey(day) AndAlso File.Exists(_Images(day)) Then
                    Try
                        Using fs = File.OpenRead(_Images(day)), img = Image.FromStream(fs)
                            Dim k = Math.Min(r.Width / img.Width, r.Height / img.Height)
                            g.DrawImage(img, r.X + (r.Width - img.Width * k) / 2, r.Y + (r.Height - img.Height * k) / 2, img.Width * k, img.Height * k)
                        End Using
                    Catch ex As OutOfMemoryException
                    End Try
                End If
                Dim dcol As Color
                If inMonth Then
                    dcol = If(day.DayOfWeek = DayOfWeek.Sunday, SundayForeColor, If(day.DayOfWeek = DayOfWeek.Saturday, SaturdayForeColor, DateForeColor))
                Else
                    dcol = If(day.DayOfWeek = DayOfWeek.Sunday, InvalidSundayForeColor, If(day.DayOfWeek = DayOfWeek.Saturday, InvalidSaturdayForeColor, InvalidDateForeColor))
                End If
                If _DateCol.ContainsKey(day) Then dcol = _DateCol(day)
                If day = _Active AndAlso EnableActiveDateBackColor Then dcol = ActiveDateColor
                If DateShadowEnabled Then
                    Using sb As New SolidBrush(DateShadowColor)
                        g.DrawString(day.Day.ToString(), DateFont, sb, r.X + 3, r.Y + 3)
                    End Using
                End If
                Using db As New SolidBrush(dcol)
                    g.DrawString(day.Day.ToString(), DateFont, db, r.X + 2, r.Y + 2)
                End Using
                If _Texts.ContainsKey(day) Then
                    Using tb As New SolidBrush(If(_ForeCol.ContainsKey(day), _ForeCol(day), ForeColor))
                        Dim top = r.Y + DateFont.Height + 2
                        g.DrawString(String.Join(vbLf, _Texts(day)), TextFont, tb, New RectangleF(r.X + 1, top, r.Width - 2, r.Bottom - top))
                    End Using
                End If
                Using p As New Pen(SeparatorColor, SeparatorWidth)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            Next
        End Sub

        Private Function DayAt(pt As Point) As Date?
            For i = 0 To 41
                If CellRect(i).Contains(pt) Then Return MinDate.AddDays(i)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Right Then
                Dim day = DayAt(e.Location)
                If day.HasValue Then RaiseEvent CellRightClick(Me, New OzCellEventArgs With {.CellDate = day.Value})
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            If ButtonVisible AndAlso (PrevButton().Contains(e.Location) OrElse NextButton().Contains(e.Location)) Then
                Dim m = New Date(_StartYM \ 100, _StartYM Mod 100, 1).AddMonths(If(PrevButton().Contains(e.Location), -1, 1))
                StartYM = m.Year * 100 + m.Month
                RaiseEvent MonthChanged(Me, New OzCalendarEventArgs With {.CalendarYM = _StartYM})
                Return
            End If
            Dim day = DayAt(e.Location)
            If day.HasValue Then
                ActiveDate = day.Value
                RaiseEvent CellClick(Me, New OzCellEventArgs With {.CellDate = day.Value})
            End If
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            MyBase.OnDragDrop(e)
            Dim files = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
            Dim day = DayAt(PointToClient(New Point(e.X, e.Y)))
            If files Is Nothing OrElse Not day.HasValue Then Return
            For Each f In files
                RaiseEvent CellDropFile(Me, New OzCellEventArgs With {.CellDate = day.Value, .CellFile = f})
            Next
        End Sub
    End Class

End Namespace
