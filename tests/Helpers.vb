Imports System.IO
Imports System.Reflection
Imports ElnetoShared

''' <summary>
''' Opens the panel as the host does and answers the modal boxes it raises as a user would.
''' </summary>
Friend Class Panel
	Implements IDisposable

	Public ReadOnly Window As New Form()
	Public ReadOnly UC As Object
	Public ReadOnly HotHelp As New List(Of String)
	Public StatusChanges As Integer

	Public Sub New()
		UC = CreateObject("UC1_NET.UC1")
		UC.SetHost(Me)
		Window.Controls.Add(UC)
		Window.Show()
		Application.DoEvents()
	End Sub

	' The host's part of the late-bound calls.
	Public Sub OnStatusChange()
		StatusChanges += 1
	End Sub

	Public Sub SetHotHelp(ByVal theHotHelp As String, ByVal theErrorState As String)
		HotHelp.Add(theHotHelp)
	End Sub

	Public Function Find(Of T As Control)(ByVal name As String) As T
		Return Window.Controls.Find(name, True)(0)
	End Function

	Public Function Grid(ByVal row As Integer, ByVal col As Integer) As String
		Return Find(Of C1.Win.C1FlexGrid.Classic.C1FlexGridClassic)("grdConditions").Cell(0, row, col)
	End Function

	Public ReadOnly Property Rows As Integer
		Get
			Return Find(Of C1.Win.C1FlexGrid.Classic.C1FlexGridClassic)("grdConditions").Rows
		End Get
	End Property

	Public Sub Dispose() Implements IDisposable.Dispose
		Window.Dispose()
	End Sub

	Public Shared Sub SetSetting(ByVal key As String, ByVal value As String)
		SaveSetting(YSUtil_GetAppTitle(), "ComplianceCopies", key, value)
	End Sub

	''' <summary>
	''' A rules file of the given rules, each "conditionType|conditionValue|actionType|actionValue|exceptionType|exceptionValue".
	''' </summary>
	Public Shared Function RulesFile(ByVal ParamArray rules() As String) As String
		Dim fileName As String = Path.GetTempFileName()
		Dim xml As String = "<ComplianceCopiesRules>"
		For i As Integer = 0 To rules.Length - 1
			Dim f() As String = rules(i).Split("|"c)
			xml &= "<Rule><ConditionId>" & i + 1 & "</ConditionId><ConditionType>" & f(0) & "</ConditionType><ConditionValue>" & f(1) &
				"</ConditionValue><ActionType>" & f(2) & "</ActionType><ActionValue>" & f(3) & "</ActionValue><ExceptionType>" & f(4) &
				"</ExceptionType><ExceptionValue>" & f(5) & "</ExceptionValue></Rule>"
		Next
		File.WriteAllText(fileName, xml & "</ComplianceCopiesRules>")
		SetSetting("FileSettingsLocation", fileName)
		SetSetting("AllowWrite", "True")
		Return fileName
	End Function

	''' <summary>
	''' Runs the action, answering each message box it shows with its first button, and returns
	''' their texts.
	''' </summary>
	Public Shared Function MessagesOf(ByVal action As Action) As List(Of String)
		Dim texts As New List(Of String)
		Using answerer As New Timer With {.Interval = 50}
			AddHandler answerer.Tick, Sub()
										  For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
											  texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
											  box.Controls.OfType(Of Button).First().PerformClick()
										  Next
									  End Sub
			answerer.Start()
			action()
			Application.DoEvents()
		End Using
		Return texts
	End Function

End Class
