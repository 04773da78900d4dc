Public Class PanelTests

	<Fact>
	Public Sub OpeningThePanelFillsTheGridFromTheRulesFile()
		Panel.RulesFile("2|invoice|2|audit@example.com|6|", "0||1|archive@example.com|1|boss@example.com")
		Using p As New Panel()
			Assert.Equal(3, p.Rows)
			Assert.Equal({"Subject", "invoice", "BCC", "audit@example.com", "Private", ""}, Enumerable.Range(1, 6).Select(Function(c) p.Grid(1, c)))
			Assert.Equal({"All Mail", "", "CC", "archive@example.com", "To", "boss@example.com"}, Enumerable.Range(1, 6).Select(Function(c) p.Grid(2, c)))
		End Using
	End Sub

End Class
