Public Class RuleDialogTests

	<Fact>
	Public Sub ToButtonTakesTheRecipientsPickedInTheAddressBook()
		Panel.RulesFile()
		Using p As New Panel()
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			Dim txtTo As TextBox = Find(Of TextBox)(dialog, "txtTo")
			Answering(Sub() Click(dialog, "cmdSelectAddress"), Sub(book)
																	Dim contacts As ListBox = Find(Of ListBox)(book, "lstContacts")
																	contacts.SetSelected(0, True)
																	contacts.SetSelected(1, True)
																	Click(book, "cmdTo")
																	book.AcceptButton.PerformClick()
																End Sub)
			Assert.Equal("Ann Archer; Bob Baker", txtTo.Text)
			Assert.Equal("ann.archer@example.com; bob.baker@example.com", txtTo.Tag)

			Answering(Sub() Click(dialog, "cmdSelectAddress"), Sub(book) book.CancelButton.PerformClick())
			Assert.Equal("Ann Archer; Bob Baker", txtTo.Text)

			Click(dialog, "cmdOK")
			Assert.Equal("Ann Archer; Bob Baker", p.Row(1)(3))
		End Using
	End Sub

End Class
