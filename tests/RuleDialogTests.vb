Imports ComplianceCopies.ComplianceCopiesShared
Imports ElnetoShared

Public Class RuleDialogTests

	<Fact>
	Public Sub ToButtonTakesTheRecipientsPickedInTheAddressBook()
		Panel.RulesFile()
		Using p As New Panel()
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			Dim txtTo As TextBox = Find(Of TextBox)(dialog, "txtTo")
			' Answering runs the first lambda, which opens the address book, and passes that book
			' form to the second lambda to choose and confirm recipients.
			Answering(Sub() Click(dialog, "cmdSelectAddress"), Sub(book)
																	Dim contacts As ListBox = Find(Of ListBox)(book, "lstContacts")
																	contacts.SetSelected(0, True)
																	contacts.SetSelected(1, True)
																	Click(book, "cmdTo")
																	book.AcceptButton.PerformClick()
																End Sub)
			' The box shows display names joined by "; ", while its Tag keeps the matching
			' addresses in the same order.
			Assert.Equal("Ann Archer; Bob Baker", txtTo.Text)
			Assert.Equal("ann.archer@example.com; bob.baker@example.com", txtTo.Tag)

			' Cancelling the address book must leave the earlier choice unchanged.
			Answering(Sub() Click(dialog, "cmdSelectAddress"), Sub(book) book.CancelButton.PerformClick())
			Assert.Equal("Ann Archer; Bob Baker", txtTo.Text)

			Click(dialog, "cmdOK")
			' Column 3 of the saved row takes the display names, not the addresses.
			Assert.Equal("Ann Archer; Bob Baker", p.Row(1)(3))
		End Using
	End Sub

	<Fact>
	Public Sub OKChecksTheAddressAndEachTickedConditionAndCancelChangesNothing()
		Dim strings As Dictionary(Of String, String) = Nothing
		YSUtil_LoadLanguageStrings(strings, "ComplianceCopies")
		Panel.RulesFile()
		Using p As New Panel()
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			' With no address entered, OK shows only message "20" and the dialog stays open.
			Assert.Equal({strings("20")}, Answering(Sub() Click(dialog, "cmdOK")))
			Assert.False(dialog.IsDisposed)

			Find(Of TextBox)(dialog, "txtTo").Text = "a@example.com"
			' Each pair is a condition name and the key of the message expected when only that
			' condition is ticked with its text empty. Unticking it after the check keeps one
			' condition ticked at a time.
			For Each condition As String() In {({"To", "21"}), ({"Subject", "22"}), ({"AccountName", "36"}), ({"From", "44"}), ({"SentOnBehalfOf", "37"})}
				Find(Of CheckBox)(dialog, "chkSaveBy" & condition(0)).CheckState = CheckState.Checked
				Assert.Equal({strings(condition(1))}, Answering(Sub() Click(dialog, "cmdOK")))
				Find(Of CheckBox)(dialog, "chkSaveBy" & condition(0)).CheckState = CheckState.Unchecked
			Next
			Assert.False(dialog.IsDisposed)

			Click(dialog, "cmdCancel")
			Assert.True(dialog.IsDisposed)
			' Cancel adds no row and leaves the rules unchanged.
			Assert.Equal(1, p.Grid.Rows)
			Assert.False(p.UC.Dirty)
		End Using
	End Sub

	<Fact>
	Public Sub ConditionModesTickAndUntickTheConditionsAndTheFirstInOrderIsStored()
		Panel.RulesFile()
		Using p As New Panel()
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			Dim subject As CheckBox = Find(Of CheckBox)(dialog, "chkSaveBySubject")
			Find(Of TextBox)(dialog, "txtTo").Text = "a@example.com"
			Find(Of TextBox)(dialog, "txtSaveBySubject").Text = "invoice"
			' Typing in a condition's text box ticks its checkbox and selects the condition mode.
			Assert.True(subject.Checked)
			Assert.True(Find(Of RadioButton)(dialog, "optFilteringRuleCondition").Checked)

			' Choosing "all" unticks the conditions but keeps their text, so choosing condition
			' mode again ticks them back.
			Find(Of RadioButton)(dialog, "optFilteringRuleAll").Checked = True
			Assert.False(subject.Checked)
			Assert.Equal("invoice", Find(Of TextBox)(dialog, "txtSaveBySubject").Text)

			Find(Of RadioButton)(dialog, "optFilteringRuleCondition").Checked = True
			Assert.True(subject.Checked)

			Find(Of TextBox)(dialog, "txtSaveByAccountName").Text = "sales"
			Find(Of TextBox)(dialog, "txtSaveByFrom").Text = "boss"
			Find(Of TextBox)(dialog, "txtSaveBySentOnBehalfOf").Text = "assistant"
			Click(dialog, "cmdOK")
			' Four conditions are filled, but the first two columns hold only Subject and its
			' text, as Subject comes first.
			Assert.Equal({"Subject", "invoice"}, p.Row(1).Take(2))
		End Using
	End Sub

	<Fact>
	Public Sub EveryTypeCodeTurnsIntoItsTextAndBack()
		' Condition codes 0 to 5, exception codes 0 to 6 and action codes 1 to 2 must each map to
		' text and back to the same code.
		For code As Integer = 0 To 5
			Assert.Equal(code, CRULES.FetchConditionTypeId(CRULES.FetchConditionTypeText(code)))
		Next
		For code As Integer = 0 To 6
			Assert.Equal(code, CRULES.FetchExceptionTypeId(CRULES.FetchExceptionTypeText(code)))
		Next
		For code As Integer = 1 To 2
			Assert.Equal(code, CRULES.FetchActionTypeId(CRULES.FetchActionTypeText(code)))
		Next
	End Sub

End Class
