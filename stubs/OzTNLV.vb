' Replacement for the author's thumbnail list control (OzTNLV): lists the image files of
' OzDirectory as thumbnails of OzThumbnailSize.
Namespace OzTNLV

    Public Class OzMakeListViewCompletedEventArgs
        Inherits EventArgs
        Public Property AllFiles As IEnumerable(Of String)
    End Class

    Public Class OzSelectedIndexChangedEventArgs
        Inherits EventArgs
        Public Property SelectedFile As IEnumerable(Of String)
    End Class

    Public Class OzTNLV
        Inherits ListView

        Public Event OzMakeListViewCompleted(sender As Object, e As OzMakeListViewCompletedEventArgs)
        Public Event OzSelectedIndexChanged(sender As Object, e As OzSelectedIndexChangedEventArgs)

        Public Property OzAutoSaveThumbnail As Boolean
        Public Property OzEnableZip As Boolean
        Public Property OzBackColor As Color = Color.White
        Public Property OzSelectedColor As Color = Color.Red
        Public Property OzSelectedFile As String()
        Private ReadOnly _Images As New ImageList With {.ImageSize = New Size(64, 64), .ColorDepth = ColorDepth.Depth24Bit}
        Private _Dir As String

        Public Sub New()
            LargeImageList = _Images
        End Sub

        Public Property OzThumbnailSize As Size
            Get
                Return _Images.ImageSize
            End Get
            Set(value As Size)
                _Images.ImageSize = value
            End Set
        End Property

        Public Property OzColorDeapth As ColorDepth
            Get
                Return _Images.ColorDepth
            End Get
            Set(value As ColorDepth)
                _Images.ColorDepth = value
            End Set
        End Property

        Public Property OzCheckBox As Boolean
            Get
                Return CheckBoxes
            End Get
            Set(value As Boolean)
                CheckBoxes = value
            End Set
        End Property

        Public Property OzMultiSelect As Boolean
            Get
                Return MultiSelect
            End Get
            Set(value As Boolean)
                MultiSelect = value
            End Set
        End Property

        ''' <summary>Setting it lists the folder's images and raises OzMakeListViewCompleted.</summary>
        Public Property OzDirectory As String
            Get
                Return _Dir
            End Get
            Set(value As String)
                _Dir = value
                Items.Clear()
                _Images.Images.Clear()
                If String.IsNullOrEmpty(value) OrElse Not Directory.Exists(value) Then Return
                Dim files As New List(Of String)
                For Each f In Directory.GetFiles(value).OrderBy(Function(x) x)
                    If Not {".jpg", ".jpeg", ".png", ".bmp", ".gif"}.Contains(Path.GetExtension(f).ToLower()) Then Continue For
                    Try
                        _Images.Images.Add(Thumb(f))
                    Catch ex As Exception
                        Continue For
                    End Try
                    Items.Add(New ListViewItem(Path.GetFileName(f), _Images.Images.Count - 1) With {.Tag = f})
                    files.Add(f)
                Next
                RaiseEvent OzMakeListViewCompleted(Me, New OzMakeListViewCompletedEventArgs With {.AllFiles = files})
            End Set
        End Property

        Private Function Thumb(file As String) As Image
            Dim sz = OzThumbnailSize
            Dim bmp As New Bitmap(sz.Width, sz.Height)
            Using fs As New FileStream(file, FileMode.Open, FileAccess.Read), img = Image.FromStream(fs), g = Graphics.FromImage(bmp)
                Dim r = Math.Min(sz.Width / img.Width, sz.Height / img.Height)
                Dim w = CInt(img.Width * r), h = CInt(img.Height * r)
                g.Clear(OzBackColor)
                g.DrawImage(img, (sz.Width - w) \ 2, (sz.Height - h) \ 2, w, h)
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnDrawItem(e As DrawListViewItemEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawItem(e)
            If e.Item.Selected Then
                Using p As New Pen(OzSelectedColor, 2)
                    e.Graphics.DrawRectangle(p, e.Bounds)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            OzSelectedFile = SelectedItems.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)).ToArray()
            RaiseEvent OzSelectedIndexChanged(Me, New OzSelectedIndexChangedEventArgs With {.SelectedFile = OzSelectedFile})
        End Sub
    End Class

End Namespace
