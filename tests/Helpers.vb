Imports System.IO
Imports System.Reflection
Imports C1.Win.C1FlexGrid.Classic
Imports ElnetoShared

''' <summary>
''' Opens the panel as the host does, and is the host for its late-bound calls.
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

	Public Sub OnStatusChange()
		StatusChanges += 1
	End Sub

	Public Sub SetHotHelp(ByVal theHotHelp As String, ByVal theErrorState As String)
		HotHelp.Add(theHotHelp)
	End Sub

	Public ReadOnly Property Grid As C1FlexGridClassic
		Get
			Return Find(Of C1FlexGridClassic)(Window, "grdConditions")
		End Get
	End Property

	Public Function Row(ByVal index As Integer) As String()
		Return Enumerable.Range(1, 6).Select(Function(c) Grid.Cell(CellPropertySettings.flexcpText, index, c)).ToArray()
	End Function

	''' <summary>
	''' Raises the mouse move that the pointer over the control raises.
	''' </summary>
	Public Sub Hover(ByVal name As String)
		GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of Control)(Window, name), {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})
	End Sub

	''' <summary>
	''' Clicks Add or Edit and returns the rule dialog it opens.
	''' </summary>
	Public Function OpenRule(ByVal button As String) As frmModify
		Click(Window, button)
		Return Application.OpenForms.OfType(Of frmModify)().Single()
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		For Each dialog As frmModify In Application.OpenForms.OfType(Of frmModify)().ToList()
			dialog.Dispose()
		Next
		Window.Dispose()
	End Sub

	Public Shared Sub SetSetting(ByVal key As String, ByVal value As String)
		SaveSetting(YSUtil_GetAppTitle(), "ComplianceCopies", key, value)
	End Sub

	''' <summary>
	''' Writes a rules file, each rule "conditionType|conditionValue|actionType|actionValue|exceptionType|exceptionValue",
	''' and makes it the panel's, with writing allowed.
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

End Class

Friend Module Ui

	Public Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
		Return owner.Controls.Find(name, True)(0)
	End Function

	Public Sub Click(ByVal owner As Control, ByVal name As String)
		Find(Of Button)(owner, name).PerformClick()
	End Sub

	''' <summary>
	''' Runs the action and answers each modal window it shows: a message box with its first
	''' button, and its text is returned; any other window with answer.
	''' </summary>
	Public Function Answering(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
		Dim texts As New List(Of String)
		Using answerer As New Timer With {.Interval = 50}
			AddHandler answerer.Tick, Sub()
										  For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
											  If window.GetType().Name = "MessageBoxForm" Then
												  texts.Add(window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window))
												  window.Controls.OfType(Of Button)().First().PerformClick()
											  Else
												  answer(window)
											  End If
										  Next
									  End Sub
			answerer.Start()
			action()
		End Using
		Return texts
	End Function

End Module
