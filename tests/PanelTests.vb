Imports System.IO
Imports ElnetoShared

''' <summary>
''' Each test writes a rules file with Panel.RulesFile, which also stores its path and AllowWrite in
''' the settings under the app title. The next Panel opened reads that file, so these settings are
''' shared by every test.
''' </summary>
Public Class PanelTests

	''' <summary>
	''' The text of the message box that Apply shows after writing the file. Answering returns it.
	''' </summary>
	Private Const RESTART As String = "Outlook will need to be restarted in order to refresh these conditions."

	<Fact>
	Public Sub OpeningThePanelFillsTheGridFromTheRulesFile()
		' Fields are type codes. The first rule is Subject, BCC and Private. The second is All
		' Mail and CC, with a To exception carrying its own value.
		Panel.RulesFile("2|invoice|2|audit@example.com|6|", "0||1|archive@example.com|1|boss@example.com")
		Using p As New Panel()
			' Rows counts the header row too, so two rules give 3.
			Assert.Equal(3, p.Grid.Rows)
			Assert.Equal({"Subject", "invoice", "BCC", "audit@example.com", "Private", ""}, p.Row(1))
			Assert.Equal({"All Mail", "", "CC", "archive@example.com", "To", "boss@example.com"}, p.Row(2))
		End Using
	End Sub

	<Fact>
	Public Sub WithoutSettingsThePanelReadsTheAppDataFileAndAllowsWriting()
		' With every setting deleted, the panel is expected to fall back to this file in the app
		' data folder and to allow writing. The copy puts one rule there.
		Dim defaultFile As String = YSUtil_GetAppDataFolder(False) & "ComplianceCopiesSettings.xml"
		File.Copy(Panel.RulesFile("1|boss|1|a@example.com|0|"), defaultFile, True)
		DeleteSetting(YSUtil_GetAppTitle())
		Using p As New Panel()
			Assert.Equal(defaultFile, Find(Of TextBox)(p.Window, "txtFileLocation").Text)
			Assert.True(Find(Of CheckBox)(p.Window, "chkAllowWrite").Checked)
			Assert.Equal({"To", "boss", "CC", "a@example.com", "None", ""}, p.Row(1))
			Assert.True(Find(Of Control)(p.Window, "cmdEdit").Enabled)
			Assert.True(Find(Of Control)(p.Window, "cmdDelete").Enabled)
			Assert.Equal(0, Find(Of TabControl)(p.Window, "C1DockingTab1").SelectedIndex)
			' Loading the rules alone leaves the panel clean.
			Assert.False(p.UC.Dirty)
		End Using
		File.Delete(defaultFile)
	End Sub

	<Fact>
	Public Sub WithAnEmptyFileOnlyAddIsEnabled()
		' With no arguments the file has the root element and no rules, so the grid holds only its
		' header row.
		Panel.RulesFile()
		Using p As New Panel()
			Assert.True(Find(Of Control)(p.Window, "cmdAdd").Enabled)
			Assert.False(Find(Of Control)(p.Window, "cmdEdit").Enabled)
			Assert.False(Find(Of Control)(p.Window, "cmdDelete").Enabled)
		End Using
	End Sub

	<Fact>
	Public Sub AddingARuleAppendsItsRowAndTellsTheHost()
		Panel.RulesFile("0||1|a@example.com|0|")
		Using p As New Panel()
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			Assert.True(Find(Of RadioButton)(dialog, "optFilteringRuleAll").Checked)
			Assert.True(Find(Of CheckBox)(dialog, "chkBlindCopy").Checked)
			Find(Of TextBox)(dialog, "txtTo").Text = "audit@example.com"
			Find(Of TextBox)(dialog, "txtSaveBySubject").Text = "invoice"
			' Filling the subject box gives the Subject condition, and the private box gives the
			' Private exception, as row 2 shows.
			Find(Of CheckBox)(dialog, "chkExceptionIfPrivate").Checked = True
			Click(dialog, "cmdOK")

			' OK disposes the dialog and appends the new rule after the one already loaded.
			Assert.True(dialog.IsDisposed)
			Assert.Equal({"Subject", "invoice", "BCC", "audit@example.com", "Private", ""}, p.Row(2))
			Assert.True(p.UC.Dirty)
			Assert.True(p.StatusChanges > 0)
		End Using
	End Sub

	<Fact>
	Public Sub EditingARuleFillsTheDialogAndChangesItsRow()
		Panel.RulesFile("0||1|a@example.com|0|", "1|boss|1|b@example.com|2|private matter")
		Using p As New Panel()
			' The DataGridView indexer takes the column first and a zero-based row, so (1, 1)
			' selects the second data row, which is row 2 in the panel's numbering.
			p.Grid.CurrentCell = p.Grid.Item(1, 1)
			Dim dialog As frmModify = p.OpenRule("cmdEdit")
			' The dialog is filled from the selected rule: the To condition with its value, CC
			' (blind copy unchecked) and exception code 2, Subject.
			Assert.True(Find(Of CheckBox)(dialog, "chkSaveByTo").Checked)
			Assert.Equal("boss", Find(Of TextBox)(dialog, "txtSaveByTo").Text)
			Assert.True(Find(Of RadioButton)(dialog, "optFilteringRuleCondition").Checked)
			Assert.False(Find(Of CheckBox)(dialog, "chkBlindCopy").Checked)
			Assert.True(Find(Of CheckBox)(dialog, "chkExceptionSubject").Checked)
			Assert.Equal("private matter", Find(Of TextBox)(dialog, "txtExceptionSubject").Text)

			Find(Of TextBox)(dialog, "txtSaveByTo").Text = "chief"
			Find(Of CheckBox)(dialog, "chkBlindCopy").Checked = True
			Click(dialog, "cmdOK")
			Assert.Equal({"To", "chief", "BCC", "b@example.com", "Subject", "private matter"}, p.Row(2))
			' Only the edited row changes. The first rule is left as it was.
			Assert.Equal({"All Mail", "", "CC", "a@example.com", "None", ""}, p.Row(1))
		End Using
	End Sub

	<Fact>
	Public Sub DeletingARuleRemovesItsRow()
		Panel.RulesFile("0||1|a@example.com|0|", "1|boss|1|b@example.com|0|")
		Using p As New Panel()
			' Row 0 of the indexer is the first data row, so the All Mail rule is deleted.
			p.Grid.CurrentCell = p.Grid.Item(1, 0)
			Click(p.Window, "cmdDelete")
			Assert.Equal(2, p.Grid.Rows)
			' Row returns grid columns 1 to 6 as a zero-based array, so index 3 is the action
			' value.
			Assert.Equal("b@example.com", p.Row(1)(3))
			Assert.True(p.UC.Dirty)
		End Using
	End Sub

	<Fact>
	Public Sub ApplyingWritesTheRulesRenumberedAndEscaped()
		' After the delete and the add, the remaining rules are expected to be written out
		' renumbered 1 and 2.
		Dim rulesFile As String = Panel.RulesFile("0||1|a@example.com|0|", "1|boss|1|b@example.com|0|")
		Using p As New Panel()
			p.Grid.CurrentCell = p.Grid.Item(1, 0)
			Click(p.Window, "cmdDelete")
			Dim dialog As frmModify = p.OpenRule("cmdAdd")
			' Text with & and < checks that it is escaped on write and read back unchanged.
			Find(Of TextBox)(dialog, "txtTo").Text = "Legal & <Audit>"
			Find(Of TextBox)(dialog, "txtSaveBySubject").Text = "R&D <secret>"
			Click(dialog, "cmdOK")

			Assert.Equal({RESTART}, Answering(Sub() p.UC.Apply()))
			Assert.False(p.UC.Dirty)
		End Using
		Dim xml As String = File.ReadAllText(rulesFile)
		' The written file puts each element on its own tab-indented line. The To rule, once
		' second, now has ConditionId 1.
		Assert.Contains("<ConditionId>1</ConditionId>" & vbCrLf & vbTab & "<ConditionType>1</ConditionType>", xml)
		Assert.Contains("<ConditionId>2</ConditionId>", xml)
		Assert.Contains("<ConditionValue>R&amp;D &lt;secret&gt;</ConditionValue>", xml)
		Assert.Equal(rulesFile, GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "FileSettingsLocation"))
		Assert.Equal("True", GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "AllowWrite"))
		' Reopening reads back the written file, with the escaped text restored.
		Using p As New Panel()
			Assert.Equal(3, p.Grid.Rows)
			Assert.Equal({"To", "boss", "CC", "b@example.com", "None", ""}, p.Row(1))
			Assert.Equal({"Subject", "R&D <secret>", "BCC", "Legal & <Audit>", "None", ""}, p.Row(2))
		End Using
	End Sub

	<Fact>
	Public Sub ApplyingWithoutWritingAllowedOrWhereTheFileCannotBeWrittenLeavesTheFile()
		Dim rulesFile As String = Panel.RulesFile("0||1|a@example.com|0|", "1|boss|1|b@example.com|0|")
		Dim original As String = File.ReadAllText(rulesFile)
		Using p As New Panel()
			' With writing disallowed, Apply only warns and leaves the file unchanged, yet the
			' panel still becomes clean.
			Find(Of CheckBox)(p.Window, "chkAllowWrite").CheckState = CheckState.Unchecked
			Click(p.Window, "cmdDelete")
			Assert.Equal({"Warning: Rules were changed, but this machine does not have permission to change them."}, Answering(Sub() p.UC.Apply()))
			Assert.False(p.UC.Dirty)
		End Using
		Assert.Equal(original, File.ReadAllText(rulesFile))

		' The first Apply stored AllowWrite as False, so it is set back to let the second panel
		' try to write.
		Panel.SetSetting("AllowWrite", "True")
		Using p As New Panel()
			' Writing to an unwritable path gives two messages naming it, and the panel stays
			' dirty so Apply can be repeated.
			Find(Of TextBox)(p.Window, "txtFileLocation").Text = "/nonexistent/rules.xml"
			Click(p.Window, "cmdDelete")
			Dim messages As List(Of String) = Answering(Sub() p.UC.Apply())
			Assert.Equal(2, messages.Count)
			Assert.All(messages, Sub(m) Assert.Contains("Could not write to file '/nonexistent/rules.xml'", m))
			Assert.True(p.UC.Dirty)
		End Using
		Assert.Equal(original, File.ReadAllText(rulesFile))
	End Sub

	<Fact>
	Public Sub ClearedAllowWriteDisablesTheButtonsOnTheNextOpen()
		Panel.RulesFile("0||1|a@example.com|0|")
		Using p As New Panel()
			Find(Of CheckBox)(p.Window, "chkAllowWrite").CheckState = CheckState.Unchecked
			Assert.True(p.UC.Dirty)
			' The checkbox alone makes the panel dirty. No rule changed, so Apply shows no
			' message.
			Assert.Empty(Answering(Sub() p.UC.Apply()))
		End Using
		' The stored AllowWrite of False disables Add, Edit and Delete when the panel next opens.
		Using p As New Panel()
			Assert.False(Find(Of CheckBox)(p.Window, "chkAllowWrite").Checked)
			Assert.False(Find(Of Control)(p.Window, "cmdAdd").Enabled)
			Assert.False(Find(Of Control)(p.Window, "cmdEdit").Enabled)
			Assert.False(Find(Of Control)(p.Window, "cmdDelete").Enabled)
		End Using
	End Sub

	<Fact>
	Public Sub BrowsingForTheSettingsFileTakesEffectOnApply()
		Dim chosen As String = Panel.RulesFile("2|report|2|c@example.com|0|")
		' The second call makes an empty file current, while the first file, holding one rule, is
		' the one to be chosen.
		Panel.RulesFile()
		Using p As New Panel()
			' The browse button is on the second tab. PerformClick does nothing on a button that
			' can't be selected, so its tab must be shown.
			Find(Of TabControl)(p.Window, "C1DockingTab1").SelectedIndex = 1
			Dim messages As List(Of String) = Answering(Sub() Click(p.Window, "cmdBrowseForFile"),
				Sub(dialog)
					' A breadth-first walk collects every nested control of the file dialog. The
					' loop ends once i passes the last control collected.
					Dim all As New List(Of Control)({dialog})
					For i As Integer = 0 To Integer.MaxValue
						If i >= all.Count Then Exit For
						all.AddRange(all(i).Controls.Cast(Of Control)())
					Next
					all.OfType(Of ComboBox)().First(Function(c) c.Text = "ComplianceCopiesSettings.xml").Text = chosen
					dialog.AcceptButton.PerformClick()
				End Sub)
			' Choosing the file only shows the load message. The grid keeps just its header until
			' Apply stores the path and a new panel reads it.
			Assert.Equal({"Outlook will need to be restarted in order to load these conditions."}, messages)
			Assert.Equal(chosen, Find(Of TextBox)(p.Window, "txtFileLocation").Text)
			Assert.Equal(1, p.Grid.Rows)
			Assert.True(p.UC.Dirty)
			Answering(Sub() p.UC.Apply())
		End Using
		Using p As New Panel()
			Assert.Equal({"Subject", "report", "BCC", "c@example.com", "None", ""}, p.Row(1))
		End Using
	End Sub

	<Fact>
	Public Sub ABadRulesFileGivesTheErrorAndKeepsTheRowsReadBeforeIt()
		' The second rule has a condition type that is not a number. Reading stops there, so only
		' the first rule reaches the grid.
		Dim rulesFile As String = Panel.RulesFile("0||1|a@example.com|0|", "x||1|b@example.com|0|", "0||1|c@example.com|0|")
		Dim messages As List(Of String) = Answering(Sub()
					  Using p As New Panel()
						  Assert.Equal(2, p.Grid.Rows)
						  Assert.Equal("a@example.com", p.Row(1)(3))
					  End Using
				  End Sub)
		Assert.StartsWith("Error occurred at line 10.", messages(0))

		' A file with another root element, and then no file at all, each give an error message
		' and a grid with only its header row.
		For Each contents As String In {"<Rules></Rules>", Nothing}
			If contents Is Nothing Then File.Delete(rulesFile) Else File.WriteAllText(rulesFile, contents)
			messages = Answering(Sub()
									 Using p As New Panel()
										 Assert.Equal(1, p.Grid.Rows)
									 End Using
								 End Sub)
			Assert.StartsWith("Error occurred", messages(0))
		Next
	End Sub

	<Fact>
	Public Sub TheHostsCallsReachThePanel()
		Panel.RulesFile("0||1|a@example.com|0|")
		Using p As New Panel()
			Click(p.Window, "cmdDelete")
			Assert.True(p.UC.Dirty)
			' LoadValues rereads the file, restoring the deleted rule and its row.
			p.UC.LoadValues()
			Assert.Equal(2, p.Grid.Rows)

			p.Hover("cmdAdd")
			p.UC.ResetHotHelp()
			p.Hover("cmdAdd")
			' The first and last Add entries are adjacent, so after ResetHotHelp the same control
			' sent its help once more.
			Assert.Equal(2, p.HotHelp.LastIndexOf("Add a BCC or CC condition.") - p.HotHelp.IndexOf("Add a BCC or CC condition.") + 1)
			Assert.Equal("ok", p.UC.SendPropMessage("Anything", ""))

			' A disabled WinForms control shows all its child controls as disabled.
			p.UC.Enabled = False
			Assert.False(Find(Of Control)(p.Window, "cmdAdd").Enabled)
			Assert.False(Find(Of Control)(p.Window, "txtFileLocation").Enabled)
		End Using
	End Sub

End Class
