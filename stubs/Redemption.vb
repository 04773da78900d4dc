' Stand-in for the Redemption library's address book types, with the members that
' frmModify.cmdSelectAddress_Click uses. SSOutlook.SSMAPIUtils implements MAPIUtils.

Namespace Redemption

	Public Interface MAPIUtils
		Function AddressBook(Optional ByVal recipients As Object = Nothing, Optional ByVal title As Object = Nothing, Optional ByVal oneAddress As Object = Nothing, Optional ByVal forceResolution As Object = Nothing, Optional ByVal recipientLists As Object = Nothing, Optional ByVal toLabel As Object = Nothing) As SafeRecipients
		Sub Cleanup()
	End Interface

	Public Class SafeRecipient
		Public Property Name As String
		Public Property Address As String
	End Class

	''' <summary>
	''' Recipients indexed from 1 to Count.
	''' </summary>
	Public Class SafeRecipients
		Private m_recipients As New List(Of SafeRecipient)

		Public ReadOnly Property Count() As Integer
			Get
				Return m_recipients.Count
			End Get
		End Property

		Public ReadOnly Property Item(ByVal index As Integer) As SafeRecipient
			Get
				Return m_recipients(index - 1)
			End Get
		End Property

		Public Sub Add(ByVal recipient As SafeRecipient)
			m_recipients.Add(recipient)
		End Sub
	End Class

End Namespace
