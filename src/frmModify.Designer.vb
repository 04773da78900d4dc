<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModify
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModify))
		Me.frmOptions = New System.Windows.Forms.GroupBox()
		Me.chkBlindCopy = New System.Windows.Forms.CheckBox()
		Me.frmTo = New System.Windows.Forms.GroupBox()
		Me.cmdSelectAddress = New C1.Win.C1Input.C1Button()
		Me.txtTo = New System.Windows.Forms.TextBox()
		Me.cmdOK = New C1.Win.C1Input.C1Button()
		Me.cmdCancel = New C1.Win.C1Input.C1Button()
		Me.tabFilters = New C1.Win.C1Command.C1DockingTab()
		Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
		Me.txtSaveByAccountName = New System.Windows.Forms.TextBox()
		Me.chkSaveByAccountName = New System.Windows.Forms.CheckBox()
		Me.chkSaveBySentOnBehalfOf = New System.Windows.Forms.CheckBox()
		Me.txtSaveBySentOnBehalfOf = New System.Windows.Forms.TextBox()
		Me.chkSaveByFrom = New System.Windows.Forms.CheckBox()
		Me.txtSaveByFrom = New System.Windows.Forms.TextBox()
		Me.txtSaveByTo = New System.Windows.Forms.TextBox()
		Me.chkSaveByTo = New System.Windows.Forms.CheckBox()
		Me.chkSaveBySubject = New System.Windows.Forms.CheckBox()
		Me.txtSaveBySubject = New System.Windows.Forms.TextBox()
		Me.optFilteringRuleCondition = New System.Windows.Forms.RadioButton()
		Me.optFilteringRuleAll = New System.Windows.Forms.RadioButton()
		Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
		Me.chkExceptionIfPrivate = New System.Windows.Forms.CheckBox()
		Me.lblInstructions = New System.Windows.Forms.Label()
		Me.txtExceptionAccountName = New System.Windows.Forms.TextBox()
		Me.chkExceptionAccountName = New System.Windows.Forms.CheckBox()
		Me.chkExceptionSentOnBehalfOf = New System.Windows.Forms.CheckBox()
		Me.txtExceptionSentOnBehalfOf = New System.Windows.Forms.TextBox()
		Me.chkExceptionFrom = New System.Windows.Forms.CheckBox()
		Me.txtExceptionFrom = New System.Windows.Forms.TextBox()
		Me.txtExceptionTo = New System.Windows.Forms.TextBox()
		Me.chkExceptionTo = New System.Windows.Forms.CheckBox()
		Me.chkExceptionSubject = New System.Windows.Forms.CheckBox()
		Me.txtExceptionSubject = New System.Windows.Forms.TextBox()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.frmOptions.SuspendLayout()
		Me.frmTo.SuspendLayout()
		CType(Me.cmdSelectAddress, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.tabFilters, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabFilters.SuspendLayout()
		Me.C1DockingTabPage1.SuspendLayout()
		Me.C1DockingTabPage2.SuspendLayout()
		Me.SuspendLayout()
		'
		'frmOptions
		'
		Me.frmOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.frmOptions.Controls.Add(Me.chkBlindCopy)
		Me.frmOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmOptions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmOptions.Location = New System.Drawing.Point(27, 280)
		Me.frmOptions.Name = "frmOptions"
		Me.frmOptions.Padding = New System.Windows.Forms.Padding(0)
		Me.frmOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmOptions.Size = New System.Drawing.Size(461, 51)
		Me.frmOptions.TabIndex = 15
		Me.frmOptions.TabStop = False
		Me.frmOptions.Text = "Options"
		'
		'chkBlindCopy
		'
		Me.chkBlindCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkBlindCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBlindCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBlindCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBlindCopy.Location = New System.Drawing.Point(22, 16)
		Me.chkBlindCopy.Name = "chkBlindCopy"
		Me.chkBlindCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkBlindCopy.Size = New System.Drawing.Size(325, 21)
		Me.chkBlindCopy.TabIndex = 14
		Me.chkBlindCopy.Text = "Send as Blind Carbon Copy (BCC)"
		Me.ToolTip1.SetToolTip(Me.chkBlindCopy, "Allows you to have the copied messages sent as blind copies (BCC) rather than sta" & _
        "ndard carbon copies (CC).")
		Me.chkBlindCopy.UseVisualStyleBackColor = False
		'
		'frmTo
		'
		Me.frmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.frmTo.Controls.Add(Me.cmdSelectAddress)
		Me.frmTo.Controls.Add(Me.txtTo)
		Me.frmTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmTo.Location = New System.Drawing.Point(27, 16)
		Me.frmTo.Name = "frmTo"
		Me.frmTo.Padding = New System.Windows.Forms.Padding(0)
		Me.frmTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmTo.Size = New System.Drawing.Size(461, 50)
		Me.frmTo.TabIndex = 13
		Me.frmTo.TabStop = False
		Me.frmTo.Text = "Send Carbon Copy to"
		'
		'cmdSelectAddress
		'
		Me.cmdSelectAddress.Location = New System.Drawing.Point(11, 15)
		Me.cmdSelectAddress.Name = "cmdSelectAddress"
		Me.cmdSelectAddress.Size = New System.Drawing.Size(100, 22)
		Me.cmdSelectAddress.TabIndex = 3
		Me.cmdSelectAddress.Text = "To..."
		Me.ToolTip1.SetToolTip(Me.cmdSelectAddress, "Choose a name from your contact list by clicking.")
		Me.cmdSelectAddress.UseVisualStyleBackColor = True
		Me.cmdSelectAddress.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		'
		'txtTo
		'
		Me.txtTo.AcceptsReturn = True
		Me.txtTo.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo.Location = New System.Drawing.Point(117, 16)
		Me.txtTo.MaxLength = 0
		Me.txtTo.Name = "txtTo"
		Me.txtTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo.Size = New System.Drawing.Size(333, 20)
		Me.txtTo.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.txtTo, "You can separate multiple email addresses by using a semicolon")
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(295, 343)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(100, 22)
		Me.cmdOK.TabIndex = 16
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.cmdOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(401, 343)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(100, 22)
		Me.cmdCancel.TabIndex = 17
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		'
		'tabFilters
		'
		Me.tabFilters.Controls.Add(Me.C1DockingTabPage1)
		Me.tabFilters.Controls.Add(Me.C1DockingTabPage2)
		Me.tabFilters.Location = New System.Drawing.Point(28, 72)
		Me.tabFilters.Name = "tabFilters"
		Me.tabFilters.SelectedIndex = 1
		Me.tabFilters.Size = New System.Drawing.Size(460, 202)
		Me.tabFilters.TabIndex = 18
		Me.tabFilters.TabsSpacing = 5
		Me.tabFilters.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
		Me.tabFilters.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
		Me.tabFilters.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
		'
		'C1DockingTabPage1
		'
		Me.C1DockingTabPage1.Controls.Add(Me.txtSaveByAccountName)
		Me.C1DockingTabPage1.Controls.Add(Me.chkSaveByAccountName)
		Me.C1DockingTabPage1.Controls.Add(Me.chkSaveBySentOnBehalfOf)
		Me.C1DockingTabPage1.Controls.Add(Me.txtSaveBySentOnBehalfOf)
		Me.C1DockingTabPage1.Controls.Add(Me.chkSaveByFrom)
		Me.C1DockingTabPage1.Controls.Add(Me.txtSaveByFrom)
		Me.C1DockingTabPage1.Controls.Add(Me.txtSaveByTo)
		Me.C1DockingTabPage1.Controls.Add(Me.chkSaveByTo)
		Me.C1DockingTabPage1.Controls.Add(Me.chkSaveBySubject)
		Me.C1DockingTabPage1.Controls.Add(Me.txtSaveBySubject)
		Me.C1DockingTabPage1.Controls.Add(Me.optFilteringRuleCondition)
		Me.C1DockingTabPage1.Controls.Add(Me.optFilteringRuleAll)
		Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
		Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
		Me.C1DockingTabPage1.Size = New System.Drawing.Size(458, 177)
		Me.C1DockingTabPage1.TabIndex = 0
		Me.C1DockingTabPage1.Text = "&Conditions"
		Me.ToolTip1.SetToolTip(Me.C1DockingTabPage1, "All of these options take wildcards, are not case sensitive, and multiple values " & _
        "can be entered using semicolons.")
		'
		'txtSaveByAccountName
		'
		Me.txtSaveByAccountName.AcceptsReturn = True
		Me.txtSaveByAccountName.BackColor = System.Drawing.SystemColors.Window
		Me.txtSaveByAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSaveByAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSaveByAccountName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSaveByAccountName.Location = New System.Drawing.Point(189, 100)
		Me.txtSaveByAccountName.MaxLength = 0
		Me.txtSaveByAccountName.Name = "txtSaveByAccountName"
		Me.txtSaveByAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSaveByAccountName.Size = New System.Drawing.Size(258, 20)
		Me.txtSaveByAccountName.TabIndex = 32
		'
		'chkSaveByAccountName
		'
		Me.chkSaveByAccountName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkSaveByAccountName.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSaveByAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSaveByAccountName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSaveByAccountName.Location = New System.Drawing.Point(18, 103)
		Me.chkSaveByAccountName.Name = "chkSaveByAccountName"
		Me.chkSaveByAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSaveByAccountName.Size = New System.Drawing.Size(161, 17)
		Me.chkSaveByAccountName.TabIndex = 31
		Me.chkSaveByAccountName.Text = "If Account Name Contains:"
		Me.chkSaveByAccountName.UseVisualStyleBackColor = False
		'
		'chkSaveBySentOnBehalfOf
		'
		Me.chkSaveBySentOnBehalfOf.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkSaveBySentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSaveBySentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSaveBySentOnBehalfOf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSaveBySentOnBehalfOf.Location = New System.Drawing.Point(18, 149)
		Me.chkSaveBySentOnBehalfOf.Name = "chkSaveBySentOnBehalfOf"
		Me.chkSaveBySentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSaveBySentOnBehalfOf.Size = New System.Drawing.Size(171, 16)
		Me.chkSaveBySentOnBehalfOf.TabIndex = 35
		Me.chkSaveBySentOnBehalfOf.Text = "If Sent On Behalf Of Contains:"
		Me.chkSaveBySentOnBehalfOf.UseVisualStyleBackColor = False
		'
		'txtSaveBySentOnBehalfOf
		'
		Me.txtSaveBySentOnBehalfOf.AcceptsReturn = True
		Me.txtSaveBySentOnBehalfOf.BackColor = System.Drawing.SystemColors.Window
		Me.txtSaveBySentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSaveBySentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSaveBySentOnBehalfOf.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSaveBySentOnBehalfOf.Location = New System.Drawing.Point(189, 145)
		Me.txtSaveBySentOnBehalfOf.MaxLength = 0
		Me.txtSaveBySentOnBehalfOf.Name = "txtSaveBySentOnBehalfOf"
		Me.txtSaveBySentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSaveBySentOnBehalfOf.Size = New System.Drawing.Size(258, 20)
		Me.txtSaveBySentOnBehalfOf.TabIndex = 36
		'
		'chkSaveByFrom
		'
		Me.chkSaveByFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkSaveByFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSaveByFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSaveByFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSaveByFrom.Location = New System.Drawing.Point(18, 126)
		Me.chkSaveByFrom.Name = "chkSaveByFrom"
		Me.chkSaveByFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSaveByFrom.Size = New System.Drawing.Size(161, 17)
		Me.chkSaveByFrom.TabIndex = 33
		Me.chkSaveByFrom.Text = "If From Contains:"
		Me.chkSaveByFrom.UseVisualStyleBackColor = False
		'
		'txtSaveByFrom
		'
		Me.txtSaveByFrom.AcceptsReturn = True
		Me.txtSaveByFrom.BackColor = System.Drawing.SystemColors.Window
		Me.txtSaveByFrom.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSaveByFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSaveByFrom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSaveByFrom.Location = New System.Drawing.Point(189, 123)
		Me.txtSaveByFrom.MaxLength = 0
		Me.txtSaveByFrom.Name = "txtSaveByFrom"
		Me.txtSaveByFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSaveByFrom.Size = New System.Drawing.Size(258, 20)
		Me.txtSaveByFrom.TabIndex = 34
		'
		'txtSaveByTo
		'
		Me.txtSaveByTo.AcceptsReturn = True
		Me.txtSaveByTo.BackColor = System.Drawing.SystemColors.Window
		Me.txtSaveByTo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSaveByTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSaveByTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSaveByTo.Location = New System.Drawing.Point(189, 54)
		Me.txtSaveByTo.MaxLength = 0
		Me.txtSaveByTo.Name = "txtSaveByTo"
		Me.txtSaveByTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSaveByTo.Size = New System.Drawing.Size(258, 20)
		Me.txtSaveByTo.TabIndex = 28
		'
		'chkSaveByTo
		'
		Me.chkSaveByTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkSaveByTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSaveByTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSaveByTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSaveByTo.Location = New System.Drawing.Point(18, 57)
		Me.chkSaveByTo.Name = "chkSaveByTo"
		Me.chkSaveByTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSaveByTo.Size = New System.Drawing.Size(158, 17)
		Me.chkSaveByTo.TabIndex = 27
		Me.chkSaveByTo.Text = "If ""To:"" Contains:"
		Me.chkSaveByTo.UseVisualStyleBackColor = False
		'
		'chkSaveBySubject
		'
		Me.chkSaveBySubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkSaveBySubject.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSaveBySubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSaveBySubject.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSaveBySubject.Location = New System.Drawing.Point(18, 80)
		Me.chkSaveBySubject.Name = "chkSaveBySubject"
		Me.chkSaveBySubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSaveBySubject.Size = New System.Drawing.Size(158, 17)
		Me.chkSaveBySubject.TabIndex = 29
		Me.chkSaveBySubject.Text = "If Subject Contains:"
		Me.chkSaveBySubject.UseVisualStyleBackColor = False
		'
		'txtSaveBySubject
		'
		Me.txtSaveBySubject.AcceptsReturn = True
		Me.txtSaveBySubject.BackColor = System.Drawing.SystemColors.Window
		Me.txtSaveBySubject.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSaveBySubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSaveBySubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSaveBySubject.Location = New System.Drawing.Point(189, 77)
		Me.txtSaveBySubject.MaxLength = 0
		Me.txtSaveBySubject.Name = "txtSaveBySubject"
		Me.txtSaveBySubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSaveBySubject.Size = New System.Drawing.Size(258, 20)
		Me.txtSaveBySubject.TabIndex = 30
		'
		'optFilteringRuleCondition
		'
		Me.optFilteringRuleCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.optFilteringRuleCondition.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFilteringRuleCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFilteringRuleCondition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFilteringRuleCondition.Location = New System.Drawing.Point(6, 38)
		Me.optFilteringRuleCondition.Name = "optFilteringRuleCondition"
		Me.optFilteringRuleCondition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFilteringRuleCondition.Size = New System.Drawing.Size(226, 19)
		Me.optFilteringRuleCondition.TabIndex = 26
		Me.optFilteringRuleCondition.TabStop = True
		Me.optFilteringRuleCondition.Text = "Carbon Copy only those which match:"
		Me.ToolTip1.SetToolTip(Me.optFilteringRuleCondition, "Sends a copy email to the designated recipient only when the specified criteria i" & _
        "s met.")
		Me.optFilteringRuleCondition.UseVisualStyleBackColor = False
		'
		'optFilteringRuleAll
		'
		Me.optFilteringRuleAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.optFilteringRuleAll.Checked = True
		Me.optFilteringRuleAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFilteringRuleAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFilteringRuleAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFilteringRuleAll.Location = New System.Drawing.Point(6, 21)
		Me.optFilteringRuleAll.Name = "optFilteringRuleAll"
		Me.optFilteringRuleAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFilteringRuleAll.Size = New System.Drawing.Size(155, 20)
		Me.optFilteringRuleAll.TabIndex = 25
		Me.optFilteringRuleAll.TabStop = True
		Me.optFilteringRuleAll.Text = "Carbon Copy All Emails"
		Me.ToolTip1.SetToolTip(Me.optFilteringRuleAll, "Sends a copy email to the indicated recipient every time, when you send, forward," & _
        " or reply to any email.")
		Me.optFilteringRuleAll.UseVisualStyleBackColor = False
		'
		'C1DockingTabPage2
		'
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionIfPrivate)
		Me.C1DockingTabPage2.Controls.Add(Me.lblInstructions)
		Me.C1DockingTabPage2.Controls.Add(Me.txtExceptionAccountName)
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionAccountName)
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionSentOnBehalfOf)
		Me.C1DockingTabPage2.Controls.Add(Me.txtExceptionSentOnBehalfOf)
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionFrom)
		Me.C1DockingTabPage2.Controls.Add(Me.txtExceptionFrom)
		Me.C1DockingTabPage2.Controls.Add(Me.txtExceptionTo)
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionTo)
		Me.C1DockingTabPage2.Controls.Add(Me.chkExceptionSubject)
		Me.C1DockingTabPage2.Controls.Add(Me.txtExceptionSubject)
		Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
		Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
		Me.C1DockingTabPage2.Size = New System.Drawing.Size(458, 177)
		Me.C1DockingTabPage2.TabIndex = 1
		Me.C1DockingTabPage2.Text = "&Exceptions"
		Me.ToolTip1.SetToolTip(Me.C1DockingTabPage2, "All of these options take wildcards, are not case sensitive, and multiple values " & _
        "can be entered using semicolons.")
		'
		'chkExceptionIfPrivate
		'
		Me.chkExceptionIfPrivate.AutoSize = True
		Me.chkExceptionIfPrivate.Location = New System.Drawing.Point(16, 32)
		Me.chkExceptionIfPrivate.Name = "chkExceptionIfPrivate"
		Me.chkExceptionIfPrivate.Size = New System.Drawing.Size(170, 17)
		Me.chkExceptionIfPrivate.TabIndex = 48
		Me.chkExceptionIfPrivate.Text = "the message is marked Private"
		Me.ToolTip1.SetToolTip(Me.chkExceptionIfPrivate, "The BCC will not take place if the email message is marked Private.")
		Me.chkExceptionIfPrivate.UseVisualStyleBackColor = True
		'
		'lblInstructions
		'
		Me.lblInstructions.AutoSize = True
		Me.lblInstructions.Location = New System.Drawing.Point(15, 13)
		Me.lblInstructions.Name = "lblInstructions"
		Me.lblInstructions.Size = New System.Drawing.Size(102, 13)
		Me.lblInstructions.TabIndex = 47
		Me.lblInstructions.Text = "Do not CC/BCC if ..."
		'
		'txtExceptionAccountName
		'
		Me.txtExceptionAccountName.AcceptsReturn = True
		Me.txtExceptionAccountName.BackColor = System.Drawing.SystemColors.Window
		Me.txtExceptionAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExceptionAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExceptionAccountName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExceptionAccountName.Location = New System.Drawing.Point(186, 99)
		Me.txtExceptionAccountName.MaxLength = 0
		Me.txtExceptionAccountName.Name = "txtExceptionAccountName"
		Me.txtExceptionAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExceptionAccountName.Size = New System.Drawing.Size(258, 20)
		Me.txtExceptionAccountName.TabIndex = 42
		'
		'chkExceptionAccountName
		'
		Me.chkExceptionAccountName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkExceptionAccountName.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExceptionAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExceptionAccountName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExceptionAccountName.Location = New System.Drawing.Point(15, 102)
		Me.chkExceptionAccountName.Name = "chkExceptionAccountName"
		Me.chkExceptionAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExceptionAccountName.Size = New System.Drawing.Size(161, 17)
		Me.chkExceptionAccountName.TabIndex = 41
		Me.chkExceptionAccountName.Text = "If Account Name Contains:"
		Me.chkExceptionAccountName.UseVisualStyleBackColor = False
		'
		'chkExceptionSentOnBehalfOf
		'
		Me.chkExceptionSentOnBehalfOf.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkExceptionSentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExceptionSentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExceptionSentOnBehalfOf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExceptionSentOnBehalfOf.Location = New System.Drawing.Point(15, 148)
		Me.chkExceptionSentOnBehalfOf.Name = "chkExceptionSentOnBehalfOf"
		Me.chkExceptionSentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExceptionSentOnBehalfOf.Size = New System.Drawing.Size(171, 16)
		Me.chkExceptionSentOnBehalfOf.TabIndex = 45
		Me.chkExceptionSentOnBehalfOf.Text = "If Sent On Behalf Of Contains:"
		Me.chkExceptionSentOnBehalfOf.UseVisualStyleBackColor = False
		'
		'txtExceptionSentOnBehalfOf
		'
		Me.txtExceptionSentOnBehalfOf.AcceptsReturn = True
		Me.txtExceptionSentOnBehalfOf.BackColor = System.Drawing.SystemColors.Window
		Me.txtExceptionSentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExceptionSentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExceptionSentOnBehalfOf.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExceptionSentOnBehalfOf.Location = New System.Drawing.Point(186, 144)
		Me.txtExceptionSentOnBehalfOf.MaxLength = 0
		Me.txtExceptionSentOnBehalfOf.Name = "txtExceptionSentOnBehalfOf"
		Me.txtExceptionSentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExceptionSentOnBehalfOf.Size = New System.Drawing.Size(258, 20)
		Me.txtExceptionSentOnBehalfOf.TabIndex = 46
		'
		'chkExceptionFrom
		'
		Me.chkExceptionFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkExceptionFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExceptionFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExceptionFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExceptionFrom.Location = New System.Drawing.Point(15, 125)
		Me.chkExceptionFrom.Name = "chkExceptionFrom"
		Me.chkExceptionFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExceptionFrom.Size = New System.Drawing.Size(161, 17)
		Me.chkExceptionFrom.TabIndex = 43
		Me.chkExceptionFrom.Text = "If From Contains:"
		Me.chkExceptionFrom.UseVisualStyleBackColor = False
		'
		'txtExceptionFrom
		'
		Me.txtExceptionFrom.AcceptsReturn = True
		Me.txtExceptionFrom.BackColor = System.Drawing.SystemColors.Window
		Me.txtExceptionFrom.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExceptionFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExceptionFrom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExceptionFrom.Location = New System.Drawing.Point(186, 122)
		Me.txtExceptionFrom.MaxLength = 0
		Me.txtExceptionFrom.Name = "txtExceptionFrom"
		Me.txtExceptionFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExceptionFrom.Size = New System.Drawing.Size(258, 20)
		Me.txtExceptionFrom.TabIndex = 44
		'
		'txtExceptionTo
		'
		Me.txtExceptionTo.AcceptsReturn = True
		Me.txtExceptionTo.BackColor = System.Drawing.SystemColors.Window
		Me.txtExceptionTo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExceptionTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExceptionTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExceptionTo.Location = New System.Drawing.Point(186, 53)
		Me.txtExceptionTo.MaxLength = 0
		Me.txtExceptionTo.Name = "txtExceptionTo"
		Me.txtExceptionTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExceptionTo.Size = New System.Drawing.Size(258, 20)
		Me.txtExceptionTo.TabIndex = 38
		'
		'chkExceptionTo
		'
		Me.chkExceptionTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkExceptionTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExceptionTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExceptionTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExceptionTo.Location = New System.Drawing.Point(15, 56)
		Me.chkExceptionTo.Name = "chkExceptionTo"
		Me.chkExceptionTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExceptionTo.Size = New System.Drawing.Size(158, 17)
		Me.chkExceptionTo.TabIndex = 37
		Me.chkExceptionTo.Text = "If ""To:"" Contains:"
		Me.chkExceptionTo.UseVisualStyleBackColor = False
		'
		'chkExceptionSubject
		'
		Me.chkExceptionSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.chkExceptionSubject.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExceptionSubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExceptionSubject.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExceptionSubject.Location = New System.Drawing.Point(15, 79)
		Me.chkExceptionSubject.Name = "chkExceptionSubject"
		Me.chkExceptionSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExceptionSubject.Size = New System.Drawing.Size(158, 17)
		Me.chkExceptionSubject.TabIndex = 39
		Me.chkExceptionSubject.Text = "If Subject Contains:"
		Me.chkExceptionSubject.UseVisualStyleBackColor = False
		'
		'txtExceptionSubject
		'
		Me.txtExceptionSubject.AcceptsReturn = True
		Me.txtExceptionSubject.BackColor = System.Drawing.SystemColors.Window
		Me.txtExceptionSubject.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExceptionSubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtExceptionSubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExceptionSubject.Location = New System.Drawing.Point(186, 76)
		Me.txtExceptionSubject.MaxLength = 0
		Me.txtExceptionSubject.Name = "txtExceptionSubject"
		Me.txtExceptionSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExceptionSubject.Size = New System.Drawing.Size(258, 20)
		Me.txtExceptionSubject.TabIndex = 40
		'
		'frmModify
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(524, 388)
		Me.Controls.Add(Me.tabFilters)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.frmOptions)
		Me.Controls.Add(Me.frmTo)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimizeBox = False
		Me.Name = "frmModify"
		Me.Text = "Add/Edit Condition"
		Me.frmOptions.ResumeLayout(False)
		Me.frmTo.ResumeLayout(False)
		Me.frmTo.PerformLayout()
		CType(Me.cmdSelectAddress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.tabFilters, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabFilters.ResumeLayout(False)
		Me.C1DockingTabPage1.ResumeLayout(False)
		Me.C1DockingTabPage1.PerformLayout()
		Me.C1DockingTabPage2.ResumeLayout(False)
		Me.C1DockingTabPage2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents frmOptions As System.Windows.Forms.GroupBox
	Friend WithEvents frmTo As System.Windows.Forms.GroupBox
	Friend WithEvents chkBlindCopy As System.Windows.Forms.CheckBox
	Friend WithEvents cmdSelectAddress As C1.Win.C1Input.C1Button
	Friend WithEvents txtTo As System.Windows.Forms.TextBox
	Friend WithEvents cmdOK As C1.Win.C1Input.C1Button
	Friend WithEvents cmdCancel As C1.Win.C1Input.C1Button
	Friend WithEvents tabFilters As C1.Win.C1Command.C1DockingTab
	Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents txtSaveByAccountName As System.Windows.Forms.TextBox
	Friend WithEvents chkSaveByAccountName As System.Windows.Forms.CheckBox
	Friend WithEvents chkSaveBySentOnBehalfOf As System.Windows.Forms.CheckBox
	Friend WithEvents txtSaveBySentOnBehalfOf As System.Windows.Forms.TextBox
	Friend WithEvents chkSaveByFrom As System.Windows.Forms.CheckBox
	Friend WithEvents txtSaveByFrom As System.Windows.Forms.TextBox
	Friend WithEvents txtSaveByTo As System.Windows.Forms.TextBox
	Friend WithEvents chkSaveByTo As System.Windows.Forms.CheckBox
	Friend WithEvents chkSaveBySubject As System.Windows.Forms.CheckBox
	Friend WithEvents txtSaveBySubject As System.Windows.Forms.TextBox
	Friend WithEvents optFilteringRuleCondition As System.Windows.Forms.RadioButton
	Friend WithEvents optFilteringRuleAll As System.Windows.Forms.RadioButton
	Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents lblInstructions As System.Windows.Forms.Label
	Friend WithEvents txtExceptionAccountName As System.Windows.Forms.TextBox
	Friend WithEvents chkExceptionAccountName As System.Windows.Forms.CheckBox
	Friend WithEvents chkExceptionSentOnBehalfOf As System.Windows.Forms.CheckBox
	Friend WithEvents txtExceptionSentOnBehalfOf As System.Windows.Forms.TextBox
	Friend WithEvents chkExceptionFrom As System.Windows.Forms.CheckBox
	Friend WithEvents txtExceptionFrom As System.Windows.Forms.TextBox
	Friend WithEvents txtExceptionTo As System.Windows.Forms.TextBox
	Friend WithEvents chkExceptionTo As System.Windows.Forms.CheckBox
	Friend WithEvents chkExceptionSubject As System.Windows.Forms.CheckBox
	Friend WithEvents txtExceptionSubject As System.Windows.Forms.TextBox
	Friend WithEvents chkExceptionIfPrivate As System.Windows.Forms.CheckBox
#End Region 
End Class
