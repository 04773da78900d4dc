' Stand-in for the host program that shows the property pages of its modules. It creates the
' panel by its ProgId as a COM host would, hands itself to it, answers the panel's late-bound
' calls and applies the panel from its Apply button.
Public Class Host
	Inherits Form

	Private m_panel As Object
	Private WithEvents m_apply As New Button With {.Text = "&Apply", .Dock = DockStyle.Bottom, .Enabled = False}
	Private m_hotHelp As New Label With {.Dock = DockStyle.Bottom, .Height = 48}

	Public Sub New()
		Text = "Compliance Copies"
		ClientSize = New Size(500, 480)
		m_panel = CreateObject("UC1_NET.UC1")
		m_panel.SetHost(Me)
		m_panel.Dock = DockStyle.Fill
		Controls.Add(m_panel)
		Controls.Add(m_hotHelp)
		Controls.Add(m_apply)
	End Sub

	Public Sub OnStatusChange()
		m_apply.Enabled = m_panel.Dirty
	End Sub

	Public Sub SetHotHelp(ByVal theHotHelp As String, ByVal theErrorState As String)
		m_hotHelp.Text = theHotHelp & vbCrLf & theErrorState
	End Sub

	Private Sub m_apply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_apply.Click
		m_panel.Apply()
		OnStatusChange()
	End Sub

	Public Shared Sub Main()
		Application.Run(New Host())
	End Sub

End Class
