Option Strict Off
Option Explicit On
Imports System.IO
Imports ElnetoShared

Namespace Global.ComplianceCopies.ComplianceCopiesShared

	''' <summary>
	''' The texts the grid shows for the type codes of a rule, and back. Conditions: 0 all mail, 1
	''' To, 2 Subject, 3 account name, 4 From, 5 sent on behalf of. Exceptions use the same codes,
	''' with 0 none and 6 private. Actions: 1 CC, 2 BCC.
	''' </summary>
	Public Class CRULES

		Private Shared ReadOnly m_conditionTypes() As String = {"All Mail", "To", "Subject", "Account Name", "From", "Sent On Behalf Of"}
		Private Shared ReadOnly m_exceptionTypes() As String = {"None", "To", "Subject", "Account Name", "From", "Sent On Behalf Of", "Private"}
		Private Shared ReadOnly m_actionTypes() As String = {"", "CC", "BCC"}

		' An unknown code has no text, and an unknown text gives -1.
		Private Shared Function FetchText(ByVal texts() As String, ByVal typeId As Integer) As String
			If typeId < 0 Or typeId >= texts.Length Then Return ""
			Return texts(typeId)
		End Function

		Public Shared Function FetchConditionTypeText(ByVal typeId As Integer) As String
			Return FetchText(m_conditionTypes, typeId)
		End Function

		Public Shared Function FetchConditionTypeId(ByVal typeText As String) As Integer
			Return Array.IndexOf(m_conditionTypes, typeText)
		End Function

		Public Shared Function FetchActionTypeText(ByVal typeId As Integer) As String
			Return FetchText(m_actionTypes, typeId)
		End Function

		Public Shared Function FetchActionTypeId(ByVal typeText As String) As Integer
			Return Array.IndexOf(m_actionTypes, typeText)
		End Function

		Public Shared Function FetchExceptionTypeText(ByVal typeId As Integer) As String
			Return FetchText(m_exceptionTypes, typeId)
		End Function

		Public Shared Function FetchExceptionTypeId(ByVal typeText As String) As Integer
			Return Array.IndexOf(m_exceptionTypes, typeText)
		End Function

		''' <summary>
		''' Escapes the characters that XML element text can't hold as they are.
		''' </summary>
		Public Shared Function XMLEncode(ByVal theText As String) As String
			Return System.Security.SecurityElement.Escape(theText)
		End Function

	End Class

	Public Module CLog

		''' <summary>
		''' Appends a dated line to ComplianceCopies.log in the app data folder.
		''' </summary>
		Public Sub WriteToLog(ByVal theProcedure As String, ByVal theMessage As String, ByVal isError As Boolean)
			Dim expandedPath As Boolean = False
			Dim line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & If(isError, "Error", "Info") & vbTab & theProcedure & vbTab & theMessage & vbCrLf
			File.AppendAllText(YSUtil_GetAppDataFolder(expandedPath) & "ComplianceCopies.log", line)
		End Sub

	End Module

End Namespace
