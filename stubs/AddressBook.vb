' Stand-in for the mail program's address book, created by the ProgId SSOutlook.SSMAPIUtils. It
' lists the entries of Contacts.txt beside this DLL, one a line: "Name <address>" or an
' address alone.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace SSOutlook

	<ProgId("SSOutlook.SSMAPIUtils")>
	Public Class SSMAPIUtils
		Implements Redemption.MAPIUtils

		Private m_dialog As Form

		''' <summary>
		''' Shows the address book; the entries moved with the To button are returned on OK, and none
		''' on Cancel.
		''' </summary>
		Public Function AddressBook(Optional ByVal recipients As Object = Nothing, Optional ByVal title As Object = Nothing, Optional ByVal oneAddress As Object = Nothing, Optional ByVal forceResolution As Object = Nothing, Optional ByVal recipientLists As Object = Nothing, Optional ByVal toLabel As Object = Nothing) As Redemption.SafeRecipients Implements Redemption.MAPIUtils.AddressBook
			Dim picks As New Redemption.SafeRecipients
			Dim picked As New List(Of String)
			Dim lstContacts As New ListBox With {.Name = "lstContacts", .Dock = DockStyle.Fill, .SelectionMode = SelectionMode.MultiExtended}
			Dim cmdTo As New Button With {.Name = "cmdTo", .Text = CStr(toLabel)}
			Dim txtTo As New TextBox With {.Name = "txtTo", .ReadOnly = True, .Width = 160}
			Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
			Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
			Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 64}

			lstContacts.Items.AddRange(File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(SSMAPIUtils).Assembly.Location), "Contacts.txt")))
			AddHandler cmdTo.Click, Sub()
										picked.AddRange(lstContacts.SelectedItems.Cast(Of String)())
										txtTo.Text = String.Join("; ", picked)
									End Sub
			buttons.Controls.AddRange({cmdTo, txtTo, cmdOK, cmdCancel})
			m_dialog = New Form With {.Text = CStr(title), .ClientSize = New Size(440, 260), .AcceptButton = cmdOK, .CancelButton = cmdCancel}
			m_dialog.Controls.AddRange({lstContacts, buttons})

			If m_dialog.ShowDialog() = DialogResult.OK Then
				For Each entry As String In picked
					Dim nameEnd As Integer = entry.IndexOf("<"c)
					If nameEnd < 0 Then
						picks.Add(New Redemption.SafeRecipient With {.Name = "", .Address = entry.Trim()})
					Else
						picks.Add(New Redemption.SafeRecipient With {.Name = entry.Substring(0, nameEnd).Trim(), .Address = entry.Substring(nameEnd + 1).TrimEnd(">"c, " "c)})
					End If
				Next
			End If
			Return picks
		End Function

		Public Sub Cleanup() Implements Redemption.MAPIUtils.Cleanup
			If m_dialog IsNot Nothing Then m_dialog.Dispose()
			m_dialog = Nothing
		End Sub

	End Class

End Namespace
