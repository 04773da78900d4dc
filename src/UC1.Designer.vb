<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UC1
	Inherits System.Windows.Forms.UserControl

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Me.UserControl_Terminate()
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents optFilteringRule As System.Windows.Forms.RadioButton
	Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
	Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents grdConditions As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
	Friend WithEvents cmdDelete As C1.Win.C1Input.C1Button
	Friend WithEvents cmdEdit As C1.Win.C1Input.C1Button
	Friend WithEvents cmdAdd As C1.Win.C1Input.C1Button
	Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents grpReadSettings As System.Windows.Forms.GroupBox
	Friend WithEvents cmdBrowseForFile As C1.Win.C1Input.C1Button
	Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents chkAllowWrite As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdDelete = New C1.Win.C1Input.C1Button()
		Me.cmdEdit = New C1.Win.C1Input.C1Button()
		Me.cmdAdd = New C1.Win.C1Input.C1Button()
		Me.chkAllowWrite = New System.Windows.Forms.CheckBox()
		Me.optFilteringRule = New System.Windows.Forms.RadioButton()
		Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
		Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
		Me.grdConditions = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
		Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
		Me.grpReadSettings = New System.Windows.Forms.GroupBox()
		Me.cmdBrowseForFile = New C1.Win.C1Input.C1Button()
		Me.txtFileLocation = New System.Windows.Forms.TextBox()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdEdit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdAdd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1DockingTab1.SuspendLayout()
		Me.C1DockingTabPage1.SuspendLayout()
		CType(Me.grdConditions, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1DockingTabPage2.SuspendLayout()
		Me.grpReadSettings.SuspendLayout()
		CType(Me.cmdBrowseForFile, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdDelete
		'
		Me.cmdDelete.Location = New System.Drawing.Point(368, 309)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.Size = New System.Drawing.Size(86, 22)
		Me.cmdDelete.TabIndex = 9
		Me.cmdDelete.Text = "&Delete"
		Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete a BCC or CC condition.")
		Me.cmdDelete.UseVisualStyleBackColor = True
		Me.cmdDelete.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
		'
		'cmdEdit
		'
		Me.cmdEdit.Location = New System.Drawing.Point(276, 309)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.Size = New System.Drawing.Size(86, 22)
		Me.cmdEdit.TabIndex = 8
		Me.cmdEdit.Text = "&Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEdit, "Edit a BCC or CC condition.")
		Me.cmdEdit.UseVisualStyleBackColor = True
		Me.cmdEdit.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
		'
		'cmdAdd
		'
		Me.cmdAdd.Location = New System.Drawing.Point(184, 309)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.Size = New System.Drawing.Size(86, 22)
		Me.cmdAdd.TabIndex = 7
		Me.cmdAdd.Text = "&Add"
		Me.ToolTip1.SetToolTip(Me.cmdAdd, "Add a BCC or CC condition.")
		Me.cmdAdd.UseVisualStyleBackColor = True
		Me.cmdAdd.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
		'
		'chkAllowWrite
		'
		Me.chkAllowWrite.AutoSize = True
		Me.chkAllowWrite.Location = New System.Drawing.Point(13, 108)
		Me.chkAllowWrite.Name = "chkAllowWrite"
		Me.chkAllowWrite.Size = New System.Drawing.Size(238, 18)
		Me.chkAllowWrite.TabIndex = 10
		Me.chkAllowWrite.Text = "&Allow this computer to write the settings file"
		Me.ToolTip1.SetToolTip(Me.chkAllowWrite, "If unchecked conditions file will be read only.")
		Me.chkAllowWrite.UseVisualStyleBackColor = True
		'
		'optFilteringRule
		'
		Me.optFilteringRule.Location = New System.Drawing.Point(0, 0)
		Me.optFilteringRule.Name = "optFilteringRule"
		Me.optFilteringRule.Size = New System.Drawing.Size(104, 24)
		Me.optFilteringRule.TabIndex = 0
		'
		'C1DockingTab1
		'
		Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
		Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage2)
		Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
		Me.C1DockingTab1.Name = "C1DockingTab1"
		Me.C1DockingTab1.SelectedIndex = 1
		Me.C1DockingTab1.Size = New System.Drawing.Size(480, 400)
		Me.C1DockingTab1.TabIndex = 5
		Me.C1DockingTab1.TabsSpacing = 5
		Me.C1DockingTab1.TabStyle = CType(4, C1.Win.C1Command.TabStyleEnum)
		Me.C1DockingTab1.VisualStyle = CType(5, C1.Win.C1Command.VisualStyle)
		Me.C1DockingTab1.VisualStyleBase = CType(5, C1.Win.C1Command.VisualStyle)
		'
		'C1DockingTabPage1
		'
		Me.C1DockingTabPage1.Controls.Add(Me.cmdDelete)
		Me.C1DockingTabPage1.Controls.Add(Me.cmdEdit)
		Me.C1DockingTabPage1.Controls.Add(Me.cmdAdd)
		Me.C1DockingTabPage1.Controls.Add(Me.grdConditions)
		Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 23)
		Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
		Me.C1DockingTabPage1.Size = New System.Drawing.Size(478, 376)
		Me.C1DockingTabPage1.TabIndex = 0
		Me.C1DockingTabPage1.Text = "&Conditions"
		'
		'grdConditions
		'
		Me.grdConditions.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(245, Byte), Integer))
		Me.grdConditions.Cols = 5
		Me.grdConditions.ColumnInfo = resources.GetString("grdConditions.ColumnInfo")
		Me.grdConditions.ExtendLastCol = True
		Me.grdConditions.FixedCols = 0
		Me.grdConditions.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
		Me.grdConditions.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.grdConditions.ForeColorSel = System.Drawing.SystemColors.ControlText
		Me.grdConditions.GridColorFixed = System.Drawing.SystemColors.ControlDark
		Me.grdConditions.Location = New System.Drawing.Point(16, 27)
		Me.grdConditions.Name = "grdConditions"
		Me.grdConditions.NodeClosedPicture = Nothing
		Me.grdConditions.NodeOpenPicture = Nothing
		Me.grdConditions.OutlineCol = -1
		Me.grdConditions.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
		Me.grdConditions.Size = New System.Drawing.Size(438, 276)
		Me.grdConditions.StyleInfo = resources.GetString("grdConditions.StyleInfo")
		Me.grdConditions.TabIndex = 5
		Me.grdConditions.TreeColor = System.Drawing.Color.DarkGray
		'
		'C1DockingTabPage2
		'
		Me.C1DockingTabPage2.Controls.Add(Me.grpReadSettings)
		Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 23)
		Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
		Me.C1DockingTabPage2.Size = New System.Drawing.Size(478, 376)
		Me.C1DockingTabPage2.TabIndex = 1
		Me.C1DockingTabPage2.Text = "&Settings"
		'
		'grpReadSettings
		'
		Me.grpReadSettings.Controls.Add(Me.chkAllowWrite)
		Me.grpReadSettings.Controls.Add(Me.cmdBrowseForFile)
		Me.grpReadSettings.Controls.Add(Me.txtFileLocation)
		Me.grpReadSettings.Location = New System.Drawing.Point(8, 14)
		Me.grpReadSettings.Name = "grpReadSettings"
		Me.grpReadSettings.Size = New System.Drawing.Size(450, 132)
		Me.grpReadSettings.TabIndex = 0
		Me.grpReadSettings.TabStop = False
		Me.grpReadSettings.Text = "Conditions File Location"
		'
		'cmdBrowseForFile
		'
		Me.cmdBrowseForFile.Location = New System.Drawing.Point(285, 64)
		Me.cmdBrowseForFile.Name = "cmdBrowseForFile"
		Me.cmdBrowseForFile.Size = New System.Drawing.Size(151, 22)
		Me.cmdBrowseForFile.TabIndex = 8
		Me.cmdBrowseForFile.Text = "&Browse For Settings File"
		Me.cmdBrowseForFile.UseVisualStyleBackColor = True
		Me.cmdBrowseForFile.VisualStyleBaseStyle = CType(2, C1.Win.C1Input.VisualStyle)
		'
		'txtFileLocation
		'
		Me.txtFileLocation.Location = New System.Drawing.Point(13, 38)
		Me.txtFileLocation.Name = "txtFileLocation"
		Me.txtFileLocation.Size = New System.Drawing.Size(423, 20)
		Me.txtFileLocation.TabIndex = 0
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		'
		'UC1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
		Me.Controls.Add(Me.C1DockingTab1)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "UC1"
		Me.Size = New System.Drawing.Size(480, 400)
		CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdEdit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdAdd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1DockingTab1.ResumeLayout(False)
		Me.C1DockingTabPage1.ResumeLayout(False)
		CType(Me.grdConditions, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1DockingTabPage2.ResumeLayout(False)
		Me.grpReadSettings.ResumeLayout(False)
		Me.grpReadSettings.PerformLayout()
		CType(Me.cmdBrowseForFile, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
