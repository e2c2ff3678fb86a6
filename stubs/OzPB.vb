' Replacement for the author's picture control (OzPB): shows OzImageFile (or the target of a .lnk
' shortcut) fitted to the control, with OzCommentText drawn as a caption.
Namespace OzPB

    Public Class OzPB
        Inherits PictureBox

        Private _File As String = ""
        Private _Comment As String = ""

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Property OzImageFile As String
            Get
                Return _File
            End Get
            Set(value As String)
                _File = value
                Dim old = Image
                Image = Nothing
                If old IsNot Nothing Then old.Dispose()
                Dim img = value
                If File.Exists(img) AndAlso Path.GetExtension(img).ToLower() = ".lnk" Then img = New IWshRuntimeLibrary.Shortcut(img).TargetPath
                If File.Exists(img) Then
                    Using fs As New FileStream(img, FileMode.Open, FileAccess.Read)
                        Image = New Bitmap(Drawing.Image.FromStream(fs))
                    End Using
                End If
            End Set
        End Property

        Public Property OzCommentText As String
            Get
                Return _Comment
            End Get
            Set(value As String)
                _Comment = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            If _Comment = "" Then Return
            Dim sz = pe.Graphics.MeasureString(_Comment, Font)
            Using br As New SolidBrush(Color.FromArgb(160, Color.Black))
                pe.Graphics.FillRectangle(br, 0, Height - sz.Height - 4, Width, sz.Height + 4)
            End Using
            pe.Graphics.DrawString(_Comment, Font, Brushes.White, 4, Height - sz.Height - 2)
        End Sub
    End Class

End Namespace
