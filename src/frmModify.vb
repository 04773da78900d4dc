' Provides a dialog that edits one mail rule, made of a condition, a copy action and an exception,
' each held as an integer type plus a string value. The caller sets the Friend properties before
' showing the form, and the Load handler maps those values onto the option buttons, check boxes
' and text boxes. While the user edits, the change handlers keep related controls in step and call
' SetDirty, which enables OK. OK validates, writes the controls back into the same fields, raises
' RulesChanged and closes, so the properties then hold the edited rule. Cancel closes without
' writing anything back.
Option Strict Off
Option Explicit On

Imports ElnetoShared
Imports ElnetoInterfaceEngine

Public Class frmModify

	'System variables
	Private m_errorState As String
	''' <summary>
	''' Supplies the localized message text that ValidateForm and the address picker look up by key
	''' through YSUtil_GetHelpForControl.
	''' </summary>
	Private m_langStrings As Dictionary(Of String, String)

	''' <summary>
	''' The handlers below skip their side effects (checking boxes, selecting the condition option,
	''' clearing the To tag) and SetDirty skips marking the form dirty whenever this flag is True.
	''' </summary>
	Private m_initializing As Boolean
	Private m_isDirty As Boolean
    ''' <summary>
    ''' True only while cmdSelectAddress_Click writes the picked recipients into txtTo, so
    ''' txtTo_TextChanged keeps the address Tag instead of clearing it.
    ''' </summary>
    Private m_inToClick As Boolean

	''' <summary>
	''' Type codes used by Load and OK: condition 0 means all mail, 1 To, 2 Subject, 3 account name,
	''' 4 From, 5 sent on behalf of. Exceptions use 1 to 5 the same way plus 6 for private items
	''' with an empty value. The action is 1 for a plain copy and 2 for a blind copy.
	''' </summary>
	Private m_conditionId As Integer
	Private m_conditionType As Integer
	Private m_conditionValue As String
	Private m_actionType As Integer
	Private m_actionValue As String
	Private m_exceptionType As Integer
	Private m_exceptionValue As String

	'Events
	Public Event RulesChanged()

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Friend Property LangStrings() As Dictionary(Of String, String)
		Get
			Return m_langStrings
		End Get
		Set(ByVal Value As Dictionary(Of String, String))
			m_langStrings = Value
		End Set
	End Property
	Friend Property ConditionId() As Integer
		Get
			Return m_conditionId
		End Get
		Set(ByVal value As Integer)
			m_conditionId = value
		End Set
	End Property
	Friend Property ConditionType() As Integer
		Get
			Return m_conditionType
		End Get
		Set(ByVal value As Integer)
			m_conditionType = value
		End Set
	End Property
	Friend Property ConditionValue() As String
		Get
			Return m_conditionValue
		End Get
		Set(ByVal value As String)
			m_conditionValue = value
		End Set
	End Property
	Friend Property ActionType() As Integer
		Get
			Return m_actionType
		End Get
		Set(ByVal value As Integer)
			m_actionType = value
		End Set
	End Property
	Friend Property ActionValue() As String
		Get
			Return m_actionValue
		End Get
		Set(ByVal value As String)
			m_actionValue = value
		End Set
	End Property

	Friend Property ExceptionType() As Integer
		Get
			Return m_exceptionType
		End Get
		Set(ByVal value As Integer)
			m_exceptionType = value
		End Set
	End Property

	Friend Property ExceptionValue() As String
		Get
			Return m_exceptionValue
		End Get
		Set(ByVal value As String)
			m_exceptionValue = value
		End Set
	End Property

	''' <summary>
	''' Returns False and shows a message box on the first failed check only, so the user sees one
	''' problem per OK click. The exception text boxes are not checked here.
	''' </summary>
	Private Function ValidateForm() As Boolean

		'Validate user entries
		ValidateForm = True

		' The order of these branches decides which message appears when several fields are wrong.
		' An empty To field is reported before any condition field.
		If txtTo.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "20")
		ElseIf chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByTo.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "21")
		ElseIf chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveBySubject.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "22")
		ElseIf chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByFrom.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "44")
		ElseIf chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByAccountName.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "36")
		ElseIf chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveBySentOnBehalfOf.Text = "" Then
			m_errorState = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "37")
		Else
			'Validate is ok, clear error state.
			m_errorState = ""
		End If

		' m_errorState is cleared in the Else branch, so a non-empty value here can only come from
		' this call's checks.
		If m_errorState <> "" Then
			'Validation failed, show the errormessage
			MsgBox(m_errorState, MsgBoxStyle.OkOnly, "Compliance Copies")
			ValidateForm = False
		End If

	End Function

	''' <summary>
	''' Opens the address book and appends the chosen recipients to the To field. The visible text
	''' gets each display name, and the Tag gets the matching addresses.
	''' </summary>
	Private Sub cmdSelectAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAddress.Click
        ' Set before any change to txtTo, so the TextChanged handler leaves the Tag that is built
        ' below in place.
        m_inToClick = True

        Dim myMapiUtils As Redemption.MAPIUtils
		Dim myAddressList As Redemption.SafeRecipients
		Dim myAddress As Redemption.SafeRecipient
		Dim myCount As Integer
		Dim toText As String = ""
		Dim toTag As String = ""

        ' Creates the MAPI helper through COM by its ProgID. It is released at the end with
        ' Cleanup and by dropping the reference.
        myMapiUtils = CreateObject("SSOutlook.SSMAPIUtils")

		With myMapiUtils
			' The positional arguments pass two localized strings and the value 1. A Nothing
			' result is handled below.
			myAddressList = .AddressBook(, CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "24"), , , 1, CYSUtil.YSUtil_GetHelpForControl(m_langStrings, "25"))
		End With

		' The existing text and Tag are read only when something was picked, so an empty selection
		' leaves both fields unchanged.
		If Not myAddressList Is Nothing Then
			If myAddressList.Count > 0 Then
				'Save the current contents of the TO field prior to overwriting with the new addresses
                toText = txtTo.Text
                toTag = CStr(txtTo.Tag)
			End If

			' The recipients collection is indexed from 1. Worked example: Text "N1" with Tag
			' "A1", plus one pick named "N2" at address "A2", gives Text "N1; N2" and Tag "A1;
			' A2".
			For myCount = 1 To myAddressList.Count
				myAddress = myAddressList.Item(myCount)
				With myAddress
					' The separator is added to both strings whenever the text already has
					' content, which keeps the nth name in Text aligned with the nth address in
					' Tag.
					If toText <> "" Then
						toText = toText & "; "
						toTag = toTag & "; "
					End If

                    'If empty, use the address.
                    If myAddress.Name = "" Then
                        ' A recipient with no display name shows its address in the text, but the
                        ' Tag always receives the address.
                        toText = toText & myAddress.Address
                    Else
                        toText = toText & myAddress.Name
                    End If
                    toTag = toTag & myAddress.Address

                End With
                myAddress = Nothing
            Next myCount

            ' Writing Text raises txtTo_TextChanged while m_inToClick is still True, so the Tag
            ' assigned next is not cleared afterwards.
            If myAddressList.Count > 0 Then
                txtTo.Text = toText
                txtTo.Tag = toTag
            End If
            myAddressList = Nothing

        End If
        ' The flag is reset here so that later manual edits of txtTo clear the Tag again.
        m_inToClick = False
        myMapiUtils.Cleanup()
        myMapiUtils = Nothing

    End Sub

    ''' <summary>
    ''' Marks unsaved changes and enables OK. Every change handler on the form calls this method.
    ''' </summary>
    Private Sub SetDirty()
        'Only set it to dirty if we're past the screen init phase

        On Error GoTo PROC_ERR

        ' The form is marked dirty and OK is enabled only when m_initializing is False.
        If Not m_initializing Then
            m_isDirty = True
            cmdOK.Enabled = True
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Any runtime error is shown to the user and swallowed, so the calling event handler
        ' carries on.
        CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "ComplianceCopies.SetDirty")
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Selecting the condition option re-checks every condition box that still has text, which
    ''' restores the filters left in place after the all-mail option was chosen.
    ''' </summary>
    Private Sub optFilteringRuleCondition_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleCondition.CheckedChanged
        If eventSender.Checked Then
            If Not m_initializing Then
                ' Each box checked here raises its CheckStateChanged handler. That handler moves
                ' focus to the box's text field, so focus ends on the last field checked.
                If txtSaveBySubject.Text <> "" Then
                    chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                If txtSaveByTo.Text <> "" Then
                    chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                If txtSaveByAccountName.Text <> "" Then
                    chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                If txtSaveByFrom.Text <> "" Then
                    chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                If txtSaveBySentOnBehalfOf.Text <> "" Then
                    chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Checked
                End If

            End If
            SetDirty()
        End If
    End Sub

    ''' <summary>
    ''' Choosing all mail unchecks the five condition boxes but keeps their texts, so switching back
    ''' to the condition option can restore them.
    ''' </summary>
    Private Sub optFilteringRule_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleAll.CheckedChanged
        If eventSender.Checked Then
            If Not m_initializing Then
                chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Unchecked
                chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            SetDirty()
        End If
    End Sub

    ''' <summary>
    ''' Typing a non-empty value checks the matching box and switches to the condition option.
    ''' Clearing the text leaves the box checked, so ValidateForm will then ask for a value. The
    ''' four handlers after this one follow the same pattern.
    ''' </summary>
    Private Sub txtSaveByTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByTo.TextChanged
        If Not m_initializing Then
            If txtSaveByTo.Text <> "" Then
                chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Checked
                optFilteringRuleCondition.Checked = True
            End If
        End If
        SetDirty()
    End Sub
    Private Sub txtSaveBySubject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySubject.TextChanged
        If Not m_initializing Then
            If txtSaveBySubject.Text <> "" Then
                chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked
                optFilteringRuleCondition.Checked = True
            End If
        End If
        SetDirty()
    End Sub
    Private Sub txtSaveByAccountName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByAccountName.TextChanged
        If Not m_initializing Then
            If txtSaveByAccountName.Text <> "" Then
                chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Checked
                optFilteringRuleCondition.Checked = True
            End If
        End If
        SetDirty()
    End Sub
    Private Sub txtSaveByFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByFrom.TextChanged
        If Not m_initializing Then
            If txtSaveByFrom.Text <> "" Then
                chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked
                optFilteringRuleCondition.Checked = True
            End If
        End If
        SetDirty()
    End Sub
    Private Sub txtSaveBySentOnBehalfOf_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySentOnBehalfOf.TextChanged
        If Not m_initializing Then
            If txtSaveBySentOnBehalfOf.Text <> "" Then
                chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Checked
                optFilteringRuleCondition.Checked = True
            End If
        End If
        SetDirty()
    End Sub

    Private Sub txtTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.TextChanged
        ' A manual edit drops the address Tag, because it would no longer match the typed names.
        ' Edits made by the picker (m_inToClick) keep the Tag.
        If Not m_initializing And Not m_inToClick Then
            txtTo.Tag = ""
        End If
        SetDirty()
    End Sub

    Private Sub chkBlindCopy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBlindCopy.CheckStateChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Checking a condition box selects the condition option and puts the cursor in its text field.
    ''' Unchecking only marks the form dirty. The next four handlers do the same for their own
    ''' boxes.
    ''' </summary>
    Private Sub chkSaveByTo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByTo.CheckStateChanged
        If Not m_initializing And chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleCondition.Checked = True
            txtSaveByTo.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub chkSaveBySubject_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySubject.CheckStateChanged
        If Not m_initializing And chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleCondition.Checked = True
            txtSaveBySubject.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub chkSaveByAccountName_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByAccountName.CheckStateChanged
        If Not m_initializing And chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleCondition.Checked = True
            txtSaveByAccountName.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub chkSaveByFrom_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByFrom.CheckStateChanged
        If Not m_initializing And chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleCondition.Checked = True
            txtSaveByFrom.Focus()
        End If
        SetDirty()
    End Sub
    Private Sub chkSaveBySentOnBehalfOf_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySentOnBehalfOf.CheckStateChanged
        If Not m_initializing And chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleCondition.Checked = True
            txtSaveBySentOnBehalfOf.Focus()
        End If
        SetDirty()
    End Sub

    ''' <summary>
    ''' Copies the control state into the fields that the properties expose, then notifies listeners
    ''' and closes. If validation fails, the form stays open and nothing is written.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim isOK As Boolean

        isOK = ValidateForm()

        If isOK = False Then Return

        ' If neither option is selected, the condition fields keep the values they held on entry.
        If optFilteringRuleAll.Checked Then
            m_conditionType = 0
            m_conditionValue = ""
        ElseIf optFilteringRuleCondition.Checked Then
            ' Only one condition is stored. When several boxes are checked, the last assignment
            ' wins, so the order is To, then Subject, then sent on behalf of, then From, then
            ' account name. With none checked, the rule covers all mail.
            m_conditionType = 0
            m_conditionValue = ""
            If chkSaveByTo.Checked Then
                m_conditionType = 1
                m_conditionValue = txtSaveByTo.Text
            End If

            If chkSaveByAccountName.Checked Then
                m_conditionType = 3
                m_conditionValue = txtSaveByAccountName.Text
            End If

            If chkSaveByFrom.Checked Then
                m_conditionType = 4
                m_conditionValue = txtSaveByFrom.Text
            End If

            If chkSaveBySentOnBehalfOf.Checked Then
                m_conditionType = 5
                m_conditionValue = txtSaveBySentOnBehalfOf.Text
            End If

            If chkSaveBySubject.Checked Then
                m_conditionType = 2
                m_conditionValue = txtSaveBySubject.Text
            End If

            If chkSaveByTo.Checked Then
                m_conditionType = 1
                m_conditionValue = txtSaveByTo.Text
            End If
        End If

        'set the action
        If chkBlindCopy.Checked Then
            ' Blind copy is stored as action type 2; otherwise the action is type 1.
            m_actionType = 2
        Else
            m_actionType = 1
        End If
        ' The stored action value is the visible text of the To field, not the address list kept
        ' in its Tag.
        m_actionValue = txtTo.Text

        'Set the exceptions
        m_exceptionType = 0
        ' Only one exception is stored, and the last matching box wins. The precedence, highest
        ' first, is private, Subject, sent on behalf of, From, account name, To. For example, with
        ' both To and private checked, the result is type 6 with an empty value.
        m_exceptionValue = ""
        If chkExceptionTo.Checked Then
            m_exceptionType = 1
            m_exceptionValue = txtExceptionTo.Text
        End If

        If chkExceptionAccountName.Checked Then
            m_exceptionType = 3
            m_exceptionValue = txtExceptionAccountName.Text
        End If

        If chkExceptionFrom.Checked Then
            m_exceptionType = 4
            m_exceptionValue = txtExceptionFrom.Text
        End If

        If chkExceptionSentOnBehalfOf.Checked Then
            m_exceptionType = 5
            m_exceptionValue = txtExceptionSentOnBehalfOf.Text
        End If

        If chkExceptionSubject.Checked Then
            m_exceptionType = 2
            m_exceptionValue = txtExceptionSubject.Text
        End If

        If chkExceptionIfPrivate.Checked Then
            m_exceptionType = 6
            m_exceptionValue = ""
        End If

        ' Raised only after every field has been assigned, so a handler that reads the properties
        ' sees the complete edited rule.
        RaiseEvent RulesChanged()

        Close()

    End Sub

    ''' <summary>
    ''' Builds the controls from the fields set by the caller, with one branch per type code. A code
    ''' outside the known range matches no branch and leaves those controls in their designer state.
    ''' </summary>
    Private Sub frmModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the form to the current style
        CYSUtil.YSUtil_SetTheme(Me)

        'Set up conditions
        If m_conditionType = 0 Then
            ' Checking an option or box here fires the same change handlers as a user edit,
            ' including SetDirty.
            optFilteringRuleAll.Checked = True
        End If

        If m_conditionType = 1 Then
            optFilteringRuleCondition.Checked = True
            chkSaveByTo.Checked = True
            txtSaveByTo.Text = m_conditionValue
        End If

        If m_conditionType = 2 Then
            optFilteringRuleCondition.Checked = True
            chkSaveBySubject.Checked = True
            txtSaveBySubject.Text = m_conditionValue
        End If

        If m_conditionType = 3 Then
            optFilteringRuleCondition.Checked = True
            chkSaveByAccountName.Checked = True
            txtSaveByAccountName.Text = m_conditionValue
        End If

        If m_conditionType = 4 Then
            optFilteringRuleCondition.Checked = True
            chkSaveByFrom.Checked = True
            txtSaveByFrom.Text = m_conditionValue
        End If

        If m_conditionType = 5 Then
            optFilteringRuleCondition.Checked = True
            chkSaveBySentOnBehalfOf.Checked = True
            txtSaveBySentOnBehalfOf.Text = m_conditionValue
        End If

        'Set up actions
        ' Tag is set after Text because setting Text raises txtTo_TextChanged, which can reset Tag
        ' to empty.
        txtTo.Text = m_actionValue
        txtTo.Tag = m_actionValue

        ' Action type 1 leaves the blind copy box as the designer set it.
        If m_actionType = 2 Then
            chkBlindCopy.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        'Set up Exceptions
        If m_exceptionType = 6 Then
            ' Private (type 6) sets only its box, because the exception value is not used for that
            ' type.
            chkExceptionIfPrivate.Checked = True
        End If

        If m_exceptionType = 1 Then
            chkExceptionTo.Checked = True
            txtExceptionTo.Text = m_exceptionValue
        End If

        If m_exceptionType = 2 Then
            chkExceptionSubject.Checked = True
            txtExceptionSubject.Text = m_exceptionValue
        End If

        If m_exceptionType = 3 Then
            chkExceptionAccountName.Checked = True
            txtExceptionAccountName.Text = m_exceptionValue
        End If

        If m_exceptionType = 5 Then
            chkExceptionSentOnBehalfOf.Checked = True
            txtExceptionSentOnBehalfOf.Text = m_exceptionValue
        End If

        If m_exceptionType = 4 Then
            chkExceptionFrom.Checked = True
            txtExceptionFrom.Text = m_exceptionValue
        End If

        'Set the tab to conditions and display the form
        tabFilters.SelectedIndex = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Closes without touching the fields or raising RulesChanged, so the properties keep the
    ''' values the caller supplied.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Unload the form...
        Me.Close()
    End Sub

End Class
