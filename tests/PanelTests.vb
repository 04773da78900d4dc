Public Class PanelTests

	<Fact>
	Public Sub OpeningThePanelFillsTheGridFromTheRulesFile()
		Panel.RulesFile("2|invoice|2|audit@example.com|6|", "0||1|archive@example.com|1|boss@example.com")
		Using p As New Panel()
			Assert.Equal(3, p.Grid.Rows)
			Assert.Equal({"Subject", "invoice", "BCC", "audit@example.com", "Private", ""}, p.Row(1))
			Assert.Equal({"All Mail", "", "CC", "archive@example.com", "To", "boss@example.com"}, p.Row(2))
		End Using
	End Sub

End Class
