' Stand-in for ElnetoShared, the host suite's shared utility module: message boxes, the theme,
' the strings files of the modules, the application's title and data folder.
Imports System.IO

Namespace ElnetoShared

	Public Module CYSUtil

		Public Function YSUtil_MsgBox(ByVal prompt As String, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "") As MsgBoxResult
			Return MsgBox(prompt, buttons, title)
		End Function

		''' <summary>
		''' Gives the form or control the suite's background colour.
		''' </summary>
		Public Sub YSUtil_SetTheme(ByVal theControl As Control)
			theControl.BackColor = Color.FromArgb(234, 241, 250)
		End Sub

		''' <summary>
		''' Reads moduleName.lang beside the modules' DLLs, one key=value pair a line.
		''' </summary>
		Public Sub YSUtil_LoadLanguageStrings(ByRef strings As Dictionary(Of String, String), ByVal moduleName As String)
			strings = New Dictionary(Of String, String)
			For Each line As String In File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(CYSUtil).Assembly.Location), moduleName & ".lang"))
				Dim separator As Integer = line.IndexOf("="c)
				If separator > 0 Then strings(line.Substring(0, separator)) = line.Substring(separator + 1)
			Next
		End Sub

		Public Function YSUtil_GetAppTitle() As String
			Return Application.ProductName
		End Function

		''' <summary>
		''' The application's folder under the user's application data, created where missing, with
		''' a trailing separator.
		''' </summary>
		Public Function YSUtil_GetAppDataFolder(ByRef expandedPath As Boolean) As String
			Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), YSUtil_GetAppTitle())
			Directory.CreateDirectory(folder)
			Return folder & Path.DirectorySeparatorChar
		End Function

		''' <summary>
		''' The string under key, or "" where there is none.
		''' </summary>
		Public Function YSUtil_GetHelpForControl(ByVal strings As Dictionary(Of String, String), ByVal key As String) As String
			Dim text As String = ""
			If strings IsNot Nothing AndAlso strings.TryGetValue(key, text) Then Return text
			Return ""
		End Function

	End Module

End Namespace
