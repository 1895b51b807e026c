Namespace UI
	''' <summary>
	''' Progress window shown while a task (the device search) runs. SetStatusString and TaskEnd may
	''' be called from the task's thread; TaskEnd closes the window, at once or as soon as it shows.
	''' </summary>
	Public Class FCommonProgress
		Inherits System.Windows.Forms.Form

		Private lblStatus As New Label With {.Dock = DockStyle.Top, .Height = 40, .TextAlign = ContentAlignment.MiddleLeft}
		Private pbProgress As New ProgressBar With {.Dock = DockStyle.Top, .Style = ProgressBarStyle.Marquee}
		Private m_TaskEnded As Boolean = False

		Public Sub New()
			Me.FormBorderStyle = FormBorderStyle.FixedDialog
			Me.ControlBox = False
			Me.ShowInTaskbar = False
			Me.StartPosition = FormStartPosition.CenterParent
			Me.ClientSize = New Size(400, 80)
			Me.Padding = New Padding(12)
			Me.Controls.Add(pbProgress)
			Me.Controls.Add(lblStatus)
		End Sub

		Public Sub SetStatusString(ByVal status As String)
			If Me.InvokeRequired Then
				Me.BeginInvoke(New Action(Of String)(AddressOf SetStatusString), status)
				Return
			End If
			lblStatus.Text = status
		End Sub

		Public Sub TaskEnd()
			m_TaskEnded = True
			If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
		End Sub

		Protected Overrides Sub OnShown(ByVal e As EventArgs)
			MyBase.OnShown(e)
			If m_TaskEnded Then Me.Close()
		End Sub
	End Class
End Namespace
