''' <summary>
''' The day-picture preview: shows _SelImg in _PB; the buttons step through the day's pictures.
''' </summary>
Public Class FormPic
	Inherits Form

	Friend WithEvents _PB As New OzPB.OzPB With {.Name = "_PB", .Dock = DockStyle.Fill}
	Friend WithEvents _B_Prv As New Button With {.Name = "_B_Prv", .Text = "<", .Width = 40, .Dock = DockStyle.Left}
	Friend WithEvents _B_Nxt As New Button With {.Name = "_B_Nxt", .Text = ">", .Width = 40, .Dock = DockStyle.Right}

	Public Sub New()
		Me.ClientSize = New Size(480, 360)
		Me.ShowInTaskbar = False
		Me.StartPosition = FormStartPosition.Manual
		' _PB is added first so it docks last: WinForms docks from the end of the Controls
		' collection, so the two 40-pixel buttons take the edges and _PB fills the space between
		' them.
		Me.Controls.Add(_PB)
		Me.Controls.Add(_B_Prv)
		Me.Controls.Add(_B_Nxt)
	End Sub

	''' <summary>
	''' Each arrow moves _SelImgIdx by one, then _PreView(False) shows that picture; any exception
	''' is logged.
	''' </summary>
	Private Sub _B_Prv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Prv.Click
		Try
			_SelImgIdx -= 1
			_PreView(False)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Nxt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Nxt.Click
		Try
			_SelImgIdx += 1
			_PreView(False)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

End Class
