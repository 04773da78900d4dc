Imports System.IO

Public Class HotHelpTests

	<Fact>
	Public Sub HoveringAControlSendsItsHelpToTheHostOncePerControl()
		' A rule exists, so Edit is enabled. The list is cleared after opening, so it holds only
		' what the hovers send.
		Panel.RulesFile("2|invoice|2|a@example.com|0|")
		Using p As New Panel()
			p.HotHelp.Clear()
			p.Hover("cmdAdd")
			' A second hover over the same control sends nothing, so Add appears only once in the
			' expected list.
			p.Hover("cmdAdd")
			p.Hover("cmdEdit")
			Assert.Equal({"Add a BCC or CC condition.", "Edit a BCC or CC condition."}, p.HotHelp)

			p.Hover("cmdEdit")
			' The ResetHelpText message makes the panel forget the last control it reported, so
			' hovering Edit again sends its help a second time.
			Assert.Equal("ok", p.UC.SendPropMessage("ResetHelpText", ""))
			p.Hover("cmdEdit")
			Assert.Equal({"Add a BCC or CC condition.", "Edit a BCC or CC condition.", "Edit a BCC or CC condition."}, p.HotHelp)
		End Using
	End Sub

	<Fact>
	Public Sub CaptionsComeFromTheStringsFile()
		Dim stringsFile As String = Path.Combine(Path.GetDirectoryName(GetType(Panel).Assembly.Location), "ComplianceCopies.lang")
		Dim strings As String = File.ReadAllText(stringsFile)
		Panel.RulesFile()
		Try
			' The strings file beside the test assembly is rewritten in place. The Finally block
			' puts it back even when the assertion fails, so later tests read the original
			' captions.
			File.WriteAllText(stringsFile, strings.Replace("cmdDelete=&Delete", "cmdDelete=&Remove"))
			Using p As New Panel()
				Assert.Equal("&Remove", Find(Of Control)(p.Window, "cmdDelete").Text)
			End Using
		Finally
			File.WriteAllText(stringsFile, strings)
		End Try
	End Sub

End Class
