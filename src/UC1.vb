' Property panel control that edits compliance-copy rules in a grid and stores them in an XML
' settings file. The file's path and a write-permission flag are kept in the application's
' registry settings. Loading runs UserControl_Show, then LoadValues, FillGrid and LoadXMLFile,
' which parses the file into tab-separated grid rows. Apply reverses that path through
' SaveAllConditions and SaveXMLFile. Adding and editing go through a modeless frmModify whose
' RulesChanged event writes the row back, while m_initializing keeps loading from marking the
' panel dirty and m_host receives status changes and hover help.
Option Strict Off
Option Explicit On
Imports System.IO
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports C1.Win.C1FlexGrid.Classic
Imports ComplianceCopies.ComplianceCopiesShared


<System.Runtime.InteropServices.ProgId("UC1_NET.UC1")>
Partial Public Class UC1
	Implements ElnetoInterfaceEngine.IModulePropAPI


	''' <summary>
	''' Host supplied through SetHost and called late-bound (OnStatusChange, SetHotHelp), which
	''' Option Strict Off allows; while it is Nothing those notifications are skipped.
	''' </summary>
	Private m_host As Object
	''' <summary>
	''' Set by SetDirty and cleared after a load or a completed Apply; the host reads it through
	''' Dirty.
	''' </summary>
	Private m_isDirty As Boolean
	''' <summary>
	''' While True, SetDirty ignores change events, so control values set during loading do not
	''' count as user edits.
	''' </summary>
	Private m_initializing As Boolean
	Private m_manualSetting As Boolean
	''' <summary>
	''' Name of the control whose help was last sent to the host; HandleMouseMove skips repeat sends
	''' while it matches, and clearing it forces the next move to send again.
	''' </summary>
	Private m_lastHotHelp As String
	Private m_errorState As String

	''' <summary>
	''' Help text per control name, filled from the designer tooltips by LoadHelpText.
	''' </summary>
	Private m_helpTexts As Dictionary(Of String, String)
	''' <summary>
	''' Localized strings filled by YSUtil_LoadLanguageStrings, used for captions and passed on to
	''' frmModify.
	''' </summary>
	Private m_langStrings As Dictionary(Of String, String)


	Private m_inToClick As Boolean

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		InitializeComponent()
		UserControl_Initialize()
	End Sub


	''' <summary>
	''' Declared WithEvents so RulesChanged from the form reaches m_myFrmModify_RulesChanged; one
	''' instance is reused across Add and Edit until it is disposed.
	''' </summary>
	Private WithEvents m_myFrmModify As frmModify
	Private m_addingRule As Boolean

	''' <summary>
	''' Passes an empty control name, which clears m_lastHotHelp and pushes empty help with the
	''' current error state to the host.
	''' </summary>
	Private Sub RefreshErrorState()
		Me.HandleMouseMove("")
	End Sub

	''' <summary>
	''' Marks the panel changed and tells the host so it can update its status; does nothing while
	''' loading is in progress.
	''' </summary>
	Private Sub SetDirty()
		On Error GoTo ErrHandler
		If m_initializing = True Then Exit Sub
		m_isDirty = True
		If Not m_host Is Nothing Then
			m_host.OnStatusChange()
		End If
		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, MsgBoxStyle.OkOnly, "ComplianceCopies.SetDirty")
	End Sub

	Private Sub chkAllowWrite_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAllowWrite.CheckStateChanged
		SetDirty()
	End Sub

	Private Sub chkNoBCCIfPrivate_CheckedChanged(sender As Object, e As System.EventArgs)
		SetDirty()
	End Sub

	Private Sub cmdAdd_Click(sender As Object, e As System.EventArgs) Handles cmdAdd.Click
		If m_myFrmModify Is Nothing Then 'This seems to be the only way to get it to release when you hit the "X".
			m_myFrmModify = New frmModify
		Else
			' A modeless form closed with its close box is disposed, so a fresh instance replaces
			' it before its properties are set.
			If m_myFrmModify.IsDisposed = True Then
				m_myFrmModify = Nothing
				m_myFrmModify = New frmModify
			End If
		End If

		m_addingRule = True
		m_myFrmModify.ConditionId = grdConditions.Rows
		m_myFrmModify.ConditionType = 0
		m_myFrmModify.ConditionValue = ""
		m_myFrmModify.ActionType = 2
		m_myFrmModify.ActionValue = ""
		m_myFrmModify.LangStrings = m_langStrings
		' Show is modeless, so this method returns at once and the row is only written when the
		' form raises RulesChanged.
		m_myFrmModify.Show()
	End Sub

	Private Sub cmdEdit_Click(sender As Object, e As System.EventArgs) Handles cmdEdit.Click
		On Error GoTo ErrHandler

		If m_myFrmModify Is Nothing Then 'This seems to be the only way to get it to release when you hit the "X".
			m_myFrmModify = New frmModify
		Else
			If m_myFrmModify.IsDisposed = True Then
				m_myFrmModify = Nothing
				m_myFrmModify = New frmModify
			End If
		End If

		m_addingRule = False
		' Edit works on the selected row, and RulesChanged reads RowSel again when writing back,
		' so changing the selection while the form is open changes which row is overwritten.
		m_myFrmModify.ConditionId = grdConditions.RowSel
		Dim currConditionText As String = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 1) 'Condition
		' The grid holds display text, so each type column is turned back into its numeric id
		' through CRULES before the form receives it.
		m_myFrmModify.ConditionType = CRULES.FetchConditionTypeId(currConditionText)
		m_myFrmModify.ConditionValue = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 2) 'Condition Value
		Dim currActionText As String = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 3) 'Action
		m_myFrmModify.ActionType = CRULES.FetchActionTypeId(currActionText)
		m_myFrmModify.ActionValue = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 4) 'Action Value
		Dim currExceptionText As String = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 5) 'Exception type
		m_myFrmModify.ExceptionType = CRULES.FetchExceptionTypeId(currExceptionText)
		m_myFrmModify.ExceptionValue = grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 6) 'Exception value
		m_myFrmModify.LangStrings = m_langStrings
		m_myFrmModify.Show()
		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.cmdEdit_Click")
	End Sub
	Private Sub cmdDelete_Click(sender As Object, e As System.EventArgs) Handles cmdDelete.Click
		On Error GoTo ErrHandler
		' Removes the selected row; when Rows drops to 1 only the header row is left, so Edit and
		' Delete are disabled until a rule is added.
		grdConditions.RemoveItem(grdConditions.RowSel)
		If grdConditions.Rows = 1 Then
			cmdEdit.Enabled = False
			cmdDelete.Enabled = False
		End If

		SetDirty()
		' Deleting counts as a rule change, so the next Apply rewrites the XML file.
		m_rulesChanged = True
		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.cmdDelete_Click")
	End Sub

	''' <summary>
	''' Set by any add, edit or delete in the grid and cleared by LoadValues and Apply; only when it
	''' is set does Apply write the rules file, separately from the path and permission settings.
	''' </summary>
	Private m_rulesChanged As Boolean

	Private Sub m_myFrmModify_RulesChanged() Handles m_myFrmModify.RulesChanged
		' Row text is tab-separated in grid column order: id, condition, condition value, action,
		' action value, exception, exception value, with type ids turned into display text through
		' CRULES.
		Dim text As String = (m_myFrmModify.ConditionId & ControlChars.Tab &
							  CRULES.FetchConditionTypeText(m_myFrmModify.ConditionType) & ControlChars.Tab &
							  m_myFrmModify.ConditionValue & ControlChars.Tab &
							  CRULES.FetchActionTypeText(m_myFrmModify.ActionType) & ControlChars.Tab &
							  m_myFrmModify.ActionValue & ControlChars.Tab &
							  CRULES.FetchExceptionTypeText(m_myFrmModify.ExceptionType) & ControlChars.Tab &
							  m_myFrmModify.ExceptionValue)
		' Add sets m_addingRule and Edit clears it, so rows deleted while the modeless form is
		' open do not turn a new rule into an edit. Add sets ConditionId to the row count.
		' Example: header plus 3 rules gives Rows = 4, and the appended row becomes index 4.
		If m_addingRule Then 'New record
			grdConditions.AddItem(text)
			cmdEdit.Enabled = True
			cmdDelete.Enabled = True
		Else
			' Editing overwrites each cell of the selected row instead of replacing the row, so
			' its position in the grid is kept.
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 0) = m_myFrmModify.ConditionId 'Id
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 1) = CRULES.FetchConditionTypeText(m_myFrmModify.ConditionType) 'Condition
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 2) = m_myFrmModify.ConditionValue 'Condition Value
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 3) = CRULES.FetchActionTypeText(m_myFrmModify.ActionType) 'Action
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 4) = m_myFrmModify.ActionValue 'Action Value
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 5) = CRULES.FetchExceptionTypeText(m_myFrmModify.ExceptionType) 'Exception type
			grdConditions.Cell(CellPropertySettings.flexcpText, grdConditions.RowSel, 6) = m_myFrmModify.ExceptionValue 'Exception value
		End If
		SetDirty()
		m_rulesChanged = True
	End Sub

	' The windows form designer doesn't seem to like UC's for all the subs
	' that the Initialize usercontrol method normally creates.  So you
	' have to use an overloaded create function and can use the
	' Initialize, Terminate, and Show user control events.
	Private Sub UserControl_Initialize()

	End Sub

	''' <summary>
	''' Handles Load: applies the theme, loads strings and help, localizes captions and loads
	''' values, all with m_initializing set so SetDirty stays silent; help must be loaded before the
	''' first hot-help refresh.
	''' </summary>
	Private Sub UserControl_Show() Handles MyBase.Load
		On Error GoTo ErrHandler
		m_initializing = True

		YSUtil_SetTheme(Me)
		YSUtil_LoadLanguageStrings(m_langStrings, "ComplianceCopies")

		LoadHelpText()

		SetControlsWithLocalStrings()

		LoadValues()

		RefreshErrorState()

		m_initializing = False
		' The dirty flag is reset last so nothing done during loading leaves the panel marked as
		' changed.
		m_isDirty = False
		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, MsgBoxStyle.OkOnly, "ComplianceCopies.UserControl_Show")
	End Sub

	Private Sub UserControl_Terminate()

		m_host = Nothing

	End Sub

	''' <summary>
	''' Must be called before status and hover-help notifications can reach the host; until then
	''' SetDirty and HandleMouseMove only update local state.
	''' </summary>
	Public Sub SetHost(ByRef theHost As Object) Implements IModulePropAPI.SetHost
		m_host = theHost
	End Sub

	Public ReadOnly Property Dirty() As Boolean Implements IModulePropAPI.Dirty
		Get
			Return m_isDirty
		End Get
	End Property


	''' <summary>
	''' Sets Enabled late-bound on each direct child of the control; nested controls are not visited
	''' themselves.
	''' </summary>
	Public WriteOnly Property Enabled() As Boolean
		Set(ByVal Value As Boolean)

			'This should just iterate through all the screen objects and
			' set them to enabled or disabled.

			Dim thisControl As Object

			For Each thisControl In Me.Controls
				thisControl.Enabled = Value
			Next thisControl

		End Set
	End Property


	''' <summary>
	''' Clearing the remembered control makes the next mouse move resend its help.
	''' </summary>
	Public Sub ResetHotHelp() Implements IModulePropAPI.ResetHotHelp
		m_lastHotHelp = ""
	End Sub


	''' <summary>
	''' Path and permission are saved on every Apply, before the rules; SaveXMLFile reads the path
	''' back from the stored setting, so this order makes the rules go to the path just entered.
	''' </summary>
	Public Sub Apply() Implements IModulePropAPI.Apply
		'Get value from control and write to settings file

		On Error GoTo ErrHandler
		Dim fileLoc As String = txtFileLocation.Text
		SaveSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "FileSettingsLocation", fileLoc)

		' Stored as "True" or "False", which LoadValues converts back with CType.
		SaveSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "AllowWrite", chkAllowWrite.Checked.ToString())

		' Rules are written only when changed and writing is allowed; if SaveXMLFile fails, the
		' flags stay set so the next Apply tries again. When writing is not allowed the flags are
		' cleared after the warning, but the grid keeps the edits until the next load.
		If m_rulesChanged Then
			If chkAllowWrite.Checked = True Then
				If SaveAllConditions() = True Then
					MsgBox("Outlook will need to be restarted in order to refresh these conditions.", MsgBoxStyle.OkOnly, "Compliance Copies")
					m_rulesChanged = False
					m_isDirty = False
				End If
			Else
				MsgBox("Warning: Rules were changed, but this machine does not have permission to change them.", MsgBoxStyle.OkOnly, "Compliance Copies")
				m_rulesChanged = False
				m_isDirty = False
			End If

		Else
			m_rulesChanged = False
			m_isDirty = False
		End If

		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, MsgBoxStyle.OkOnly, "ComplianceCopies.Apply")
	End Sub


	''' <summary>
	''' Reads settings into the controls, sets button states, refills the grid from the file and
	''' selects the first tab; flags are reset at the end so loading does not count as an edit.
	''' </summary>
	Public Sub LoadValues() Implements IModulePropAPI.LoadValues
		On Error GoTo ErrHandler

		m_rulesChanged = False 'Set to false here so we don't consider it changed when adding/deleting rules
		' The values loaded here are the saved ones, so their change events must not mark the
		' panel dirty.
		m_initializing = True

		'Get value from es file and set controls
		Dim defaultFileLoc As String
		Dim fileLoc As String

		Dim expandedPath As Boolean = False
		' The default path is the app data folder plus a fixed file name, used when no location
		' has been stored.
		defaultFileLoc = YSUtil_GetAppDataFolder(expandedPath) & "ComplianceCopiesSettings.xml"

		fileLoc = GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "FileSettingsLocation", defaultFileLoc)

		txtFileLocation.Text = fileLoc

		' Permission defaults to True when nothing is stored. The button states set below use the
		' grid's rows from before FillGrid refills it; FillGrid adjusts Edit and Delete again when
		' the file loads.
		chkAllowWrite.Checked = CType(GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "AllowWrite", "True"), Boolean)

		If chkAllowWrite.Checked = True Then
			cmdAdd.Enabled = True
			If grdConditions.Rows > 1 Then
				cmdEdit.Enabled = True
				cmdDelete.Enabled = True
			Else
				cmdEdit.Enabled = False
				cmdDelete.Enabled = False
			End If
		Else
			cmdAdd.Enabled = False
			cmdEdit.Enabled = False
			cmdDelete.Enabled = False
		End If

		FillGrid()

		Me.C1DockingTab1.SelectedIndex = 0 'Set to our first tab.


		m_initializing = False
		m_isDirty = False
		Exit Sub
ErrHandler:
		' The loading flag is cleared on failure too; otherwise later user edits would never mark
		' the panel dirty.
		m_initializing = False
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.LoadValues")
	End Sub
	''' <summary>
	''' Only ResetHelpText is acted on; every message, known or not, gets the reply "ok".
	''' </summary>
	Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String Implements IModulePropAPI.SendPropMessage
		Dim reply As String = "ok"
		Select Case theMessage
			Case "ResetHelpText"
				Me.m_lastHotHelp = ""
			Case Else
				' Do nothing, but not an error???
		End Select
		Return reply
	End Function
	''' <summary>
	''' Setting Rows to 1 leaves only the header row. Seven columns are defined: a hidden id column
	''' 0, then six visible columns that AddItem fills in order from tab-separated text.
	''' </summary>
	Private Sub InitializeGrid()
		grdConditions.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
		grdConditions.Rows = 1
		grdConditions.Cols = 7 'One of the columns is the id (hidden) which we use in dealing with the data

		' Set up column vars.
		grdConditions.ColumnCollection(0).Name = "ConditionId"
		grdConditions.ColumnCollection(0).Visible = False
		grdConditions.ColumnCollection(0).Width = 0
		grdConditions.ColumnCollection(0).Caption = "Id"

		grdConditions.ColumnCollection(1).Name = "Condition"
		grdConditions.ColumnCollection(1).Visible = True
		grdConditions.ColumnCollection(1).Width = 100
		grdConditions.ColumnCollection(1).Caption = "Condition"

		grdConditions.ColumnCollection(2).Name = "ConditionValue"
		grdConditions.ColumnCollection(2).Visible = True
		grdConditions.ColumnCollection(2).Width = 100
		grdConditions.ColumnCollection(2).Caption = "Condition Value"

		grdConditions.ColumnCollection(3).Name = "Action"
		grdConditions.ColumnCollection(3).Visible = True
		grdConditions.ColumnCollection(3).Width = 50
		grdConditions.ColumnCollection(3).Caption = "Action"

		grdConditions.ColumnCollection(4).Name = "ActionValue"
		grdConditions.ColumnCollection(4).Visible = True
		grdConditions.ColumnCollection(4).Width = 100
		grdConditions.ColumnCollection(4).Caption = "Action Value"

		grdConditions.ColumnCollection(5).Name = "Exception"
		grdConditions.ColumnCollection(5).Visible = True
		grdConditions.ColumnCollection(5).Width = 100
		grdConditions.ColumnCollection(5).Caption = "Exception"

		grdConditions.ColumnCollection(6).Name = "ExceptionValue"
		grdConditions.ColumnCollection(6).Visible = True
		grdConditions.ColumnCollection(6).Width = 100
		grdConditions.ColumnCollection(6).Caption = "Exception Value"

		grdConditions.ExtendLastCol = True

	End Sub
	''' <summary>
	''' Rebuilds the grid, then enables Edit and Delete only if the file loaded, the grid holds at
	''' least one rule and writing is allowed; a loaded but empty grid disables them.
	''' </summary>
	Private Sub FillGrid()
		Dim gotValues As Boolean

		InitializeGrid()

		gotValues = LoadXMLFile()
		If gotValues = True Then
			If grdConditions.Rows > 1 Then
				If chkAllowWrite.Checked = True Then
					cmdEdit.Enabled = True
					cmdDelete.Enabled = True
				End If
			Else
				cmdEdit.Enabled = False
				cmdDelete.Enabled = False
			End If
		End If

		grdConditions.AutoSizeRows()
		grdConditions.Refresh()


	End Sub

	''' <summary>
	''' Reads the rules file named by the stored setting, not by the text box, and hands its text to
	''' ReadSettingsFromXML. Returns False for an empty path, because Exit Function leaves the
	''' default value, and after any error once the handler has reported it.
	''' </summary>
	Private Function LoadXMLFile() As Boolean
		On Error GoTo ErrHandler

		Dim expandedPath As Boolean = False
		Dim defaultFileLoc As String = YSUtil_GetAppDataFolder(expandedPath) & "ComplianceCopiesSettings.xml"
		Dim fileLoc As String
		fileLoc = GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "FileSettingsLocation", defaultFileLoc)

		If fileLoc = "" Then Exit Function

		' A missing file raises an error here, so the handler's message is shown and the grid
		' stays empty.
		Dim strmRead As New System.IO.StreamReader(fileLoc)

		Dim xmlContents As String = strmRead.ReadToEnd()

		Dim loadedSettings As Boolean = False

		loadedSettings = ReadSettingsFromXML(xmlContents)
		WriteToLog("LoadXMLFile", "Read settings successfully: " & loadedSettings, False)

		'Close, then dispose registered resources
		strmRead.Close()
		strmRead.Dispose()
		strmRead = Nothing

		Return loadedSettings

ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.LoadXMLFile")
	End Function

	''' <summary>
	''' Expects a ComplianceCopiesRules element whose children are rules. Each rule has seven child
	''' elements read by position, in the order SaveAllConditions writes them: id, condition type,
	''' condition value, action type, action value, exception type, exception value. Element names
	''' inside a rule are not checked. Returns True after all rows are added and False after an
	''' error.
	''' </summary>
	Private Function ReadSettingsFromXML(ByRef theXMLString As String) As Boolean
		On Error GoTo ErrHandler

		' Progress marker shown in the error message: 2 means parsing failed, 10 means reading the
		' rules failed.
		Dim theLineNumber As Integer = 2

		Dim tXMLDoc As System.Xml.XmlDocument = New Xml.XmlDocument()
		' With no resolver, the document does not fetch external resources while loading.
		tXMLDoc.XmlResolver = Nothing
		tXMLDoc.LoadXml(theXMLString)

		theLineNumber = 10

		Dim rulesListNode As System.Xml.XmlNodeList = tXMLDoc.GetElementsByTagName("ComplianceCopiesRules")

		' If the root element is absent, rulesNode is Nothing and the next use of it raises an
		' error handled below.
		Dim rulesNode As System.Xml.XmlNode = rulesListNode.Item(0)
		Dim rn As Integer
		Dim aRuleNode As System.Xml.XmlNode
		Dim id As Integer
		Dim conditionTypeId As Integer
		Dim conditionType As String
		Dim conditionValue As String
		Dim actionTypeId As Integer
		Dim action As String
		Dim actionValue As String
		Dim exceptionTypeId As Integer
		Dim exception As String
		Dim exceptionValue As String
		Dim rowDataString As String

		WriteToLog("ReadSettingsFromXML", "(Prop) Loading " & rulesNode.ChildNodes.Count & " rules", False)

		' LoadXml drops the indentation whitespace that SaveAllConditions writes by default, so
		' ChildNodes holds only the Rule elements and their fields.
		For rn = 1 To rulesNode.ChildNodes.Count
			aRuleNode = rulesNode.ChildNodes(rn - 1)
			' CType fails on non-numeric text and sends control to the handler, where rn shows
			' which rule (counted from 1) was being read; rows added before it stay in the grid.
			id = CType(aRuleNode.ChildNodes(0).InnerText, Integer)
			conditionTypeId = CType(aRuleNode.ChildNodes(1).InnerText, Integer)
			conditionValue = aRuleNode.ChildNodes(2).InnerText
			actionTypeId = CType(aRuleNode.ChildNodes(3).InnerText, Integer)
			actionValue = aRuleNode.ChildNodes(4).InnerText
			exceptionTypeId = CType(aRuleNode.ChildNodes(5).InnerText, Integer)
			exceptionValue = aRuleNode.ChildNodes(6).InnerText

			conditionType = CRULES.FetchConditionTypeText(conditionTypeId)
			action = CRULES.FetchActionTypeText(actionTypeId)
			exception = CRULES.FetchExceptionTypeText(exceptionTypeId)

			rowDataString = (id & vbTab & conditionType & vbTab & conditionValue & vbTab &
							 action & vbTab & actionValue & vbTab & exception & vbTab & exceptionValue)


			grdConditions.AddItem(rowDataString)
			aRuleNode = Nothing
		Next

		Return True
ErrHandler:
		Dim ErrString As String = "Error occurred at line " & theLineNumber & ".  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, MsgBoxStyle.OkOnly, "ComplianceCopies.ReadSettingsFromXML")

		YSUtil_MsgBox("RuleIndex:" & rn, , "ComplianceCopies.ReadSettingsFromXML")
		YSUtil_MsgBox("XML Contents:" & theXMLString, , "ComplianceCopies.ReadSettingsFromXML")
	End Function

	''' <summary>
	''' Builds the whole XML document as a string from grid rows 1 to Rows - 1 and writes it through
	''' SaveXMLFile. Returns that call's result, or False after an error.
	''' </summary>
	Private Function SaveAllConditions() As Boolean
		On Error GoTo ErrHandler

		Dim i As Integer
		Dim id As Integer
		Dim conditionType As String
		Dim conditionTypeId As Integer
		Dim conditionValue As String
		Dim action As String
		Dim actionId As Integer
		Dim actionValue As String
		Dim exceptionTypeId As Integer
		Dim exception As String
		Dim exceptionValue As String

		Dim xmlStringBegin As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<ComplianceCopiesRules>" & vbCrLf
		Dim xmlStringRules As String = ""
		Dim xmlStringEnd As String = "</ComplianceCopiesRules>"

		For i = 1 To grdConditions.Rows - 1
			' Ids are renumbered by row position instead of being taken from column 0. Example:
			' after deleting the first of three rules, the remaining two are written with ids 1
			' and 2.
			id = i
			conditionType = grdConditions.Cell(CellPropertySettings.flexcpText, i, 1, i, 1)
			conditionValue = grdConditions.Cell(CellPropertySettings.flexcpText, i, 2, i, 2)
			action = grdConditions.Cell(CellPropertySettings.flexcpText, i, 3, i, 3)
			actionValue = grdConditions.Cell(CellPropertySettings.flexcpText, i, 4, i, 4)
			exception = grdConditions.Cell(CellPropertySettings.flexcpText, i, 5, i, 5)
			exceptionValue = grdConditions.Cell(CellPropertySettings.flexcpText, i, 6, i, 6)

			' Display text is turned back into ids, the inverse of the lookups used when reading.
			conditionTypeId = CRULES.FetchConditionTypeId(conditionType)
			actionId = CRULES.FetchActionTypeId(action)
			exceptionTypeId = CRULES.FetchExceptionTypeId(exception)

			' Free-text values pass through CRULES.XMLEncode before insertion, while ids are
			' numbers and go in as they are.
			xmlStringRules &= ("<Rule>" & vbCrLf &
								vbTab & "<ConditionId>" & id & "</ConditionId>" & vbCrLf &
								vbTab & "<ConditionType>" & conditionTypeId & "</ConditionType>" & vbCrLf &
								vbTab & "<ConditionValue>" & CRULES.XMLEncode(conditionValue) & "</ConditionValue>" & vbCrLf &
								vbTab & "<ActionType>" & actionId & "</ActionType>" & vbCrLf &
								vbTab & "<ActionValue>" & CRULES.XMLEncode(actionValue) & "</ActionValue>" & vbCrLf &
								vbTab & "<ExceptionType>" & exceptionTypeId & "</ExceptionType>" & vbCrLf &
								vbTab & "<ExceptionValue>" & CRULES.XMLEncode(exceptionValue) & "</ExceptionValue>" & vbCrLf &
								"</Rule>" & vbCrLf)
		Next

		Dim completeXML As String = (xmlStringBegin & xmlStringRules & xmlStringEnd)

		Return SaveXMLFile(completeXML)
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.SaveAllConditions")
	End Function

	''' <summary>
	''' Writes to the stored path, not the text box, and replaces any existing file because append
	''' is False. On failure it reports the error twice, clears it and returns False, so Apply keeps
	''' the rules marked as changed.
	''' </summary>
	Private Function SaveXMLFile(ByRef xmlContent As String) As Boolean
		On Error GoTo ErrHandler

		Dim expandedPath As Boolean = False
		Dim defaultFileLoc As String = YSUtil_GetAppDataFolder(expandedPath) & "ComplianceCopiesSettings.xml"
		Dim fileLoc As String
		fileLoc = GetSetting(YSUtil_GetAppTitle(), "ComplianceCopies", "FileSettingsLocation", defaultFileLoc)

		WriteToLog("SaveXMLFile", "Saving file to " & fileLoc, False)
		Dim objStreamWriter As System.IO.StreamWriter
		objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fileLoc, False)
		objStreamWriter.Write(xmlContent)
		objStreamWriter.Flush()
		objStreamWriter.Close()

		Return True

ErrHandler:
		Dim text As String = Err.Description
		Dim ErrString As String = ("Warning: Could not write to file '" & fileLoc & "'.  Reason: " & text)
		YSUtil_MsgBox(ErrString, , "ComplianceCopies.SaveXMLFile")
		Err.Clear()
		MsgBox("Could not write to file '" & fileLoc & "'.  Reason: " & text, , "Compliance Copies")

		Return False
	End Function

	''' <summary>
	''' Only an existing file can be picked. The choice goes into the text box and marks the panel
	''' dirty, and it is stored only when Apply runs.
	''' </summary>
	Private Sub cmdBrowseForFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseForFile.Click
		On Error GoTo ErrHandler
		With OpenFileDialog1
			Dim expandedPath As Boolean = False
			.InitialDirectory = YSUtil_GetAppDataFolder(expandedPath)
			.Multiselect = False
			.FilterIndex = 1
			.FileName = "ComplianceCopiesSettings.xml"
			.DefaultExt = "xml"
			.AddExtension = True
			.Title = "Find Compliance Copies Settings Files"
			.Filter = "XML Files (*.xml)|*.xml|All Files (*.*)|*.*"
			.CheckFileExists = True

			If .ShowDialog() = DialogResult.OK Then
				txtFileLocation.Text = OpenFileDialog1.FileName
				SetDirty()
				MsgBox("Outlook will need to be restarted in order to load these conditions.", MsgBoxStyle.OkOnly, "Compliance Copies")

			End If
		End With

		Exit Sub
ErrHandler:
		Dim ErrString As String = "Error occurred.  Reason: " & Err.Description
		YSUtil_MsgBox(ErrString, MsgBoxStyle.OkOnly, "ComplianceCopiesProp.cmdBrowseForFile")
	End Sub

	''' <summary>
	''' The designer's tooltips are the help of each control, keyed by the control's name.
	''' </summary>
	Private Sub LoadHelpText()
		' The four controls listed are the same ones whose MouseMove events are handled, so each
		' hover finds an entry.
		m_helpTexts = New Dictionary(Of String, String)
		For Each thisControl As Control In New Control() {cmdAdd, cmdEdit, cmdDelete, chkAllowWrite}
			m_helpTexts(thisControl.Name) = ToolTip1.GetToolTip(thisControl)
		Next
	End Sub

	''' <summary>
	''' Captions are keyed by control name. A control with no string keeps its designer text.
	''' </summary>
	Private Sub SetControlsWithLocalStrings()
		For Each thisControl As Control In New Control() {C1DockingTabPage1, C1DockingTabPage2, cmdAdd, cmdEdit, cmdDelete, grpReadSettings, cmdBrowseForFile, chkAllowWrite}
			' YSUtil_GetHelpForControl is reused here to look captions up in m_langStrings by
			' control name.
			Dim caption As String = YSUtil_GetHelpForControl(m_langStrings, thisControl.Name)
			If caption <> "" Then thisControl.Text = caption
		Next
	End Sub

	Private Sub Control_MouseMove(sender As Object, e As MouseEventArgs) Handles cmdAdd.MouseMove, cmdEdit.MouseMove, cmdDelete.MouseMove, chkAllowWrite.MouseMove
		' sender.Name is resolved late-bound, which Option Strict Off permits.
		Dim controlName As String = sender.Name
		HandleMouseMove(controlName)
	End Sub


	''' <summary>
	''' Sends help only when the hovered control differs from the last one, so moving within a
	''' control does not call the host repeatedly, and an empty name always clears m_lastHotHelp and
	''' sends empty help. Example: moving over cmdAdd sends its help once, moving on to cmdEdit
	''' sends again, and returning to cmdAdd sends again.
	''' </summary>
	Private Sub HandleMouseMove(ByRef theControlName As String)
		Dim theHotHelp As String = ""

		If m_host IsNot Nothing Then

			If theControlName = "" Then

				m_lastHotHelp = ""
				m_host.SetHotHelp(theHotHelp, m_errorState)

			Else

				If m_lastHotHelp <> theControlName Then

					m_lastHotHelp = theControlName
					theHotHelp = YSUtil_GetHelpForControl(m_helpTexts, theControlName)
					m_host.SetHotHelp(theHotHelp, m_errorState)

				End If

			End If

		End If

	End Sub

End Class
