' Stand-in for the ComponentOne WinForms controls that the designers create (C1Input's button,
' C1Command's docking tab and the classic FlexGrid). Each is built on the WinForms control it
' resembles, with only the members the designer files and UC1 use.
Imports System.ComponentModel

Namespace C1.Win.C1Input

	Public Enum VisualStyle
		Office2007Blue = 2
	End Enum

	Public Class C1Button
		Inherits Button
		Implements ISupportInitialize

		Public Property VisualStyleBaseStyle As VisualStyle

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

End Namespace

Namespace C1.Win.C1Command

	Public Enum VisualStyle
		Office2007Blue = 5
	End Enum

	Public Enum TabStyleEnum
		Office2007 = 4
	End Enum

	Public Class C1DockingTab
		Inherits TabControl
		Implements ISupportInitialize

		Public Property TabsSpacing As Integer
		Public Property TabStyle As TabStyleEnum
		Public Property VisualStyle As VisualStyle
		Public Property VisualStyleBase As VisualStyle

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

	Public Class C1DockingTabPage
		Inherits TabPage
	End Class

End Namespace

Namespace C1.Win.C1FlexGrid

	Public Enum FocusRectEnum
		None
	End Enum

	Public Enum ClearFlags
		UserData
	End Enum

	''' <summary>
	''' A grid column; Caption is the text of the header row.
	''' </summary>
	Public Class Column
		Inherits DataGridViewTextBoxColumn

		Public Property Caption As String
			Get
				Return HeaderText
			End Get
			Set(ByVal value As String)
				HeaderText = value
			End Set
		End Property

		' A hidden column may be given no width, which the WinForms column refuses.
		Public Shadows Property Width As Integer
			Get
				Return MyBase.Width
			End Get
			Set(ByVal value As Integer)
				MyBase.Width = Math.Max(value, MinimumWidth)
			End Set
		End Property
	End Class

End Namespace

Namespace C1.Win.C1FlexGrid.Classic

	Public Enum SelModeSettings
		flexSelectionByRow
	End Enum

	Public Enum CellPropertySettings
		flexcpText
	End Enum

	''' <summary>
	''' Row 0 is the header row, shown as the column captions; rows from 1 are the data rows.
	''' </summary>
	Public Class C1FlexGridClassic
		Inherits DataGridView

		Public Property ColumnInfo As String
		Public Property StyleInfo As String
		Public Property FocusRect As FocusRectEnum
		Public Property GridColorFixed As Color
		Public Property NodeClosedPicture As Image
		Public Property NodeOpenPicture As Image
		Public Property OutlineCol As Integer
		Public Property TreeColor As Color

		Public Sub New()
			AllowUserToAddRows = False
			AllowUserToDeleteRows = False
			MultiSelect = False
			[ReadOnly] = True
		End Sub

		Public Shadows Property Rows As Integer
			Get
				Return MyBase.Rows.Count + 1
			End Get
			Set(ByVal value As Integer)
				Do While MyBase.Rows.Count > value - 1
					MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
				Loop
				If MyBase.Rows.Count < value - 1 Then MyBase.Rows.Add(value - 1 - MyBase.Rows.Count)
			End Set
		End Property

		Public Property Cols As Integer
			Get
				Return Columns.Count
			End Get
			Set(ByVal value As Integer)
				Do While Columns.Count > value
					Columns.RemoveAt(Columns.Count - 1)
				Loop
				Do While Columns.Count < value
					Columns.Add(New Column())
				Loop
			End Set
		End Property

		Public ReadOnly Property ColumnCollection(ByVal index As Integer) As Column
			Get
				Return Columns(index)
			End Get
		End Property

		Public Property FixedCols As Integer
			Get
				Return If(RowHeadersVisible, 1, 0)
			End Get
			Set(ByVal value As Integer)
				RowHeadersVisible = value > 0
			End Set
		End Property

		Public Property ExtendLastCol As Boolean
			Get
				Return Columns.Count > 0 AndAlso Columns(Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
			End Get
			Set(ByVal value As Boolean)
				For Each thisColumn As DataGridViewColumn In Columns
					thisColumn.AutoSizeMode = If(value And thisColumn.Index = Columns.Count - 1, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
				Next
			End Set
		End Property

		Public Property BackColorSel As Color
			Get
				Return DefaultCellStyle.SelectionBackColor
			End Get
			Set(ByVal value As Color)
				DefaultCellStyle.SelectionBackColor = value
			End Set
		End Property

		Public Property ForeColorSel As Color
			Get
				Return DefaultCellStyle.SelectionForeColor
			End Get
			Set(ByVal value As Color)
				DefaultCellStyle.SelectionForeColor = value
			End Set
		End Property

		Public Shadows Property SelectionMode As SelModeSettings
			Get
				Return SelModeSettings.flexSelectionByRow
			End Get
			Set(ByVal value As SelModeSettings)
				MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
			End Set
		End Property

		''' <summary>
		''' The selected row, or -1 when no data row is selected.
		''' </summary>
		Public ReadOnly Property RowSel As Integer
			Get
				Return If(CurrentRow Is Nothing, -1, CurrentRow.Index + 1)
			End Get
		End Property

		''' <summary>
		''' The text of a cell; row 0 holds the captions. A range reads and writes its first cell.
		''' </summary>
		Public Property Cell(ByVal setting As CellPropertySettings, ByVal row As Integer, ByVal col As Integer, Optional ByVal row2 As Integer = -1, Optional ByVal col2 As Integer = -1) As String
			Get
				If row = 0 Then Return Columns(col).HeaderText
				Return CStr(MyBase.Rows(row - 1).Cells(col).Value)
			End Get
			Set(ByVal value As String)
				If row = 0 Then
					Columns(col).HeaderText = value
				Else
					MyBase.Rows(row - 1).Cells(col).Value = value
				End If
			End Set
		End Property

		''' <summary>
		''' Appends a row whose columns are the tab-separated fields of the text.
		''' </summary>
		Public Sub AddItem(ByVal item As String)
			MyBase.Rows.Add(item.Split(ControlChars.Tab))
		End Sub

		Public Sub RemoveItem(ByVal row As Integer)
			MyBase.Rows.RemoveAt(row - 1)
		End Sub

		''' <summary>
		''' Drops the data that was attached to the cells.
		''' </summary>
		Public Sub Clear(ByVal flags As ClearFlags)
			For Each thisRow As DataGridViewRow In MyBase.Rows
				For Each thisCell As DataGridViewCell In thisRow.Cells
					thisCell.Tag = Nothing
				Next
			Next
		End Sub

		Public Sub AutoSizeRows()
			AutoResizeRows()
		End Sub
	End Class

End Namespace
