' Stand-in for the Janus GridEX control: a DataGridView that takes its columns from the layout XML
' (or from the data when there is none), shows DataTables, DataSets, arrays and collections of objects,
' and offers the row, cell, search and layout-file members the program calls.

Namespace Janus.Windows.GridEX

    Public Class GridEX
        Inherits DataGridView
        Implements ISupportInitialize

        ''' <summary>Raised for each record as it is loaded, before it is shown.</summary>
        Public Event FormattingRow As RowLoadEventHandler

        Private m_RootTable As New GridEXTable
        Private m_Layouts As GridEXLayoutCollection
        Private m_DesignTimeLayout As GridEXLayout
        Private m_DataSource As Object
        Private m_DataMember As String = ""
        Private m_BoundList As IBindingList
        Private m_AllowEdit As InheritableBoolean = InheritableBoolean.Default
        Private m_SelectionMode As SelectionMode = Global.Janus.Windows.GridEX.SelectionMode.SingleSelection
        Private m_Initializing As Boolean
        Private m_Filling As Boolean

        ' Looks only: kept, not drawn.
        Public Property AlternatingColors As Boolean
        Public ReadOnly Property AlternatingRowFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property EditorsControlStyle As New GridEXControlStyle
        Public Property GroupByBoxVisible As Boolean = True
        Public Property HideSelection As HideSelection
        Public Property RecordNavigator As Boolean
        Public Property BuiltInTextsData As String
        ''' <summary>
        ''' EnterKeyBehavior and TabKeyBehavior are only stored: Enter goes to the form's
        ''' AcceptButton through ProcessCmdKey and Tab moves as in a DataGridView, whereas in the
        ''' Janus grid these settings choose how the keys move between cells.
        ''' </summary>
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property TabKeyBehavior As TabKeyBehavior
        ''' <summary>
        ''' View is only stored and the rows always show as a table here, whereas the Janus grid
        ''' shows cards when View is CardView.
        ''' </summary>
        Public Property View As View = Global.Janus.Windows.GridEX.View.TableView

        Public Sub New()
            m_Layouts = New GridEXLayoutCollection(Me)
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

#Region "Initialisation and layouts"

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            ApplyLayout(CurrentLayoutString())
        End Sub

        Public ReadOnly Property Layouts As GridEXLayoutCollection
            Get
                Return m_Layouts
            End Get
        End Property

        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return m_DesignTimeLayout
            End Get
            Set(ByVal value As GridEXLayout)
                m_DesignTimeLayout = value
                LayoutsChanged()
            End Set
        End Property

        Friend Sub LayoutsChanged()
            If Not m_Initializing Then ApplyLayout(CurrentLayoutString())
        End Sub

        Private Function CurrentLayoutString() As String
            For Each l As GridEXLayout In m_Layouts
                If l.IsCurrentLayout Then Return l.LayoutString
            Next
            If m_DesignTimeLayout IsNot Nothing Then Return m_DesignTimeLayout.LayoutString
            Return Nothing
        End Function

        Private Sub ApplyLayout(ByVal layoutString As String)
            m_RootTable = GridEXLayoutData.ReadTable(layoutString)
            BuildColumns()
            LoadRows()
        End Sub

        Public ReadOnly Property RootTable As GridEXTable
            Get
                Return m_RootTable
            End Get
        End Property

        Public ReadOnly Property Tables As GridEXTable()
            Get
                ' Only the root table is returned here, whereas the Janus grid's Tables also lists
                ' the child tables of a hierarchical layout.
                Return New GridEXTable() {m_RootTable}
            End Get
        End Property

        ''' <summary>Replaces the columns with one column per field of the data source.</summary>
        Public Sub RetrieveStructure()
            m_RootTable = TableFromFields(ResolveList())
            BuildColumns()
            LoadRows()
        End Sub

        ''' <summary>Writes the current columns (order, widths, visibility) and sort as layout XML.</summary>
        Public Sub SaveLayoutFile(ByVal stream As System.IO.Stream)
            For Each c As GridEXColumn In m_RootTable.Columns
                If c.GridColumn IsNot Nothing Then
                    c.Position = c.GridColumn.DisplayIndex
                    c.Width = c.GridColumn.Width
                End If
            Next
            If SortedColumn IsNot Nothing Then
                Dim sk As New GridEXSortKey
                sk.ColIndex = SortedColumn.Index
                sk.Descending = (SortOrder = System.Windows.Forms.SortOrder.Descending)
                m_RootTable.SortKeys.Clear()
                m_RootTable.SortKeys.Add(sk)
            End If
            GridEXLayoutData.WriteTable(m_RootTable, stream)
        End Sub

        ''' <summary>Reads layout XML written by SaveLayoutFile; the grid gets new column objects.</summary>
        Public Sub LoadLayoutFile(ByVal stream As System.IO.Stream)
            Dim reader As New System.IO.StreamReader(stream)
            ApplyLayout(reader.ReadToEnd())
        End Sub

        Private Sub BuildColumns()
            m_Filling = True
            Rows.Clear()
            For Each old As DataGridViewColumn In Columns
                Dim oc As GridEXColumn = TryCast(old.Tag, GridEXColumn)
                If oc IsNot Nothing Then oc.GridColumn = Nothing
            Next
            Columns.Clear()
            Dim ordered As New List(Of GridEXColumn)
            For Each c As GridEXColumn In m_RootTable.Columns
                Dim gc As DataGridViewColumn
                If c.ColumnType = "CheckBox" OrElse c.EditType = "CheckBox" Then
                    gc = New DataGridViewCheckBoxColumn
                Else
                    gc = New DataGridViewTextBoxColumn
                End If
                gc.Name = c.Key
                gc.HeaderText = c.Caption
                gc.Width = c.Width
                gc.Visible = c.Visible
                gc.ReadOnly = (c.EditType = "NoEdit")
                gc.SortMode = DataGridViewColumnSortMode.Automatic
                gc.DefaultCellStyle.Alignment = ToAlignment(c.TextAlignment)
                gc.HeaderCell.Style.Alignment = ToAlignment(c.HeaderAlignment)
                gc.Tag = c
                c.GridColumn = gc
                Columns.Add(gc)
                ordered.Add(c)
            Next
            ordered.Sort(Function(a, b) a.Position.CompareTo(b.Position))
            For i As Integer = 0 To ordered.Count - 1
                ordered(i).GridColumn.DisplayIndex = i
            Next
            m_Filling = False
        End Sub

        Private Shared Function ToAlignment(ByVal alignment As String) As DataGridViewContentAlignment
            Select Case alignment
                Case "Far" : Return DataGridViewContentAlignment.MiddleRight
                Case "Center" : Return DataGridViewContentAlignment.MiddleCenter
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

#End Region

#Region "Data"

        Public Shadows Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(ByVal value As Object)
                m_DataSource = value
                LoadRows()
            End Set
        End Property

        Public Shadows Property DataMember As String
            Get
                Return m_DataMember
            End Get
            Set(ByVal value As String)
                m_DataMember = value
                LoadRows()
            End Set
        End Property

        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
            m_DataSource = dataSource
            m_DataMember = dataMember
            LoadRows()
        End Sub

        ''' <summary>The list of records: a table's DefaultView, a DataSet's DataMember table (or first
        ''' table), an array or collection.</summary>
        Private Function ResolveList() As IList
            Dim src As Object = m_DataSource
            If src Is Nothing Then Return Nothing
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If m_DataMember <> "" AndAlso ds.Tables.Contains(m_DataMember) Then
                    src = ds.Tables(m_DataMember)
                ElseIf ds.Tables.Count > 0 Then
                    src = ds.Tables(0)
                Else
                    Return Nothing
                End If
            End If
            If TypeOf src Is IListSource Then Return DirectCast(src, IListSource).GetList()
            If TypeOf src Is IList Then Return DirectCast(src, IList)
            Dim items As New ArrayList
            If TypeOf src Is IEnumerable Then
                For Each o As Object In DirectCast(src, IEnumerable)
                    items.Add(o)
                Next
            Else
                items.Add(src)
            End If
            Return items
        End Function

        Private Shared Function TableFromFields(ByVal list As IList) As GridEXTable
            Dim table As New GridEXTable
            If list Is Nothing Then Return table
            Dim props As PropertyDescriptorCollection = Nothing
            If TypeOf list Is ITypedList Then
                props = DirectCast(list, ITypedList).GetItemProperties(Nothing)
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                props = TypeDescriptor.GetProperties(list(0))
            ElseIf list.GetType.IsArray Then
                props = TypeDescriptor.GetProperties(list.GetType.GetElementType)
            End If
            If props Is Nothing Then Return table
            For Each p As PropertyDescriptor In props
                Dim c As New GridEXColumn
                c.Key = p.Name
                c.DataMember = p.Name
                c.Caption = p.Name
                c.Position = table.Columns.Count
                table.Columns.Add(c)
            Next
            Return table
        End Function

        ''' <summary>The value of a record's field, the name matched without regard to case.</summary>
        Friend Shared Function GetFieldValue(ByVal item As Object, ByVal member As String) As Object
            If item Is Nothing OrElse member Is Nothing OrElse member = "" Then Return Nothing
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(member, True)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(item)
        End Function

        ''' <summary>A value as the grid shows it: FormatString for numbers and dates, "" for no value.</summary>
        Friend Shared Function FormatValue(ByVal value As Object, ByVal formatString As String) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If formatString <> "" AndAlso TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(formatString, Nothing)
            If TypeOf value Is Date AndAlso CDate(value).TimeOfDay = TimeSpan.Zero Then Return CDate(value).ToShortDateString
            Return value.ToString
        End Function

        ''' <summary>Fills the grid from the data source; FormattingRow is raised for each record first.</summary>
        Private Sub LoadRows()
            If m_Initializing Then Return
            Dim list As IList = ResolveList()
            If m_BoundList IsNot Nothing Then RemoveHandler m_BoundList.ListChanged, AddressOf BoundList_ListChanged
            m_BoundList = TryCast(list, IBindingList)
            If m_BoundList IsNot Nothing Then AddHandler m_BoundList.ListChanged, AddressOf BoundList_ListChanged
            If list IsNot Nothing AndAlso m_RootTable.Columns.Count = 0 Then
                m_RootTable = TableFromFields(list)
                BuildColumns()
            End If
            m_Filling = True
            Try
                Rows.Clear()
                If list Is Nothing Then Return
                Dim cols As GridEXColumnCollection = m_RootTable.Columns
                Dim newRows As New List(Of DataGridViewRow)
                For i As Integer = 0 To list.Count - 1
                    Dim item As Object = list(i)
                    RaiseEvent FormattingRow(Me, New RowLoadEventArgs(New GridEXRow(Me, item, i)))
                    Dim r As New DataGridViewRow
                    r.CreateCells(Me)
                    For j As Integer = 0 To cols.Count - 1
                        Dim v As Object = GetFieldValue(item, cols(j).DataMember)
                        If v Is DBNull.Value Then v = Nothing
                        If v IsNot Nothing AndAlso TypeOf Columns(j) Is DataGridViewCheckBoxColumn Then v = CBool(v)
                        r.Cells(j).Value = v
                    Next
                    r.Tag = item
                    newRows.Add(r)
                Next
                Rows.AddRange(newRows.ToArray)
                If m_RootTable.SortKeys.Count > 0 AndAlso m_RootTable.SortKeys(0).ColIndex < Columns.Count Then
                    Dim sk As GridEXSortKey = m_RootTable.SortKeys(0)
                    Sort(Columns(sk.ColIndex), If(sk.Descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
                End If
                If Rows.Count > 0 Then Row = 0
            Finally
                m_Filling = False
            End Try
        End Sub

        Private Sub BoundList_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If m_Filling Then Return
            Dim current As Integer = Row
            LoadRows()
            If current >= 0 AndAlso current < Rows.Count Then Row = current
        End Sub

        ''' <summary>Edits go back to the bound record.</summary>
        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If m_Filling OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim item As Object = Rows(e.RowIndex).Tag
            Dim c As GridEXColumn = TryCast(Columns(e.ColumnIndex).Tag, GridEXColumn)
            If item Is Nothing OrElse c Is Nothing Then Return
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(c.DataMember, True)
            If p Is Nothing OrElse p.IsReadOnly Then Return
            Dim v As Object = Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            m_Filling = True
            Try
                If v Is Nothing Then
                    If TypeOf item Is DataRowView Then v = DBNull.Value
                ElseIf p.PropertyType IsNot GetType(Object) Then
                    v = Convert.ChangeType(v, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
                End If
                p.SetValue(item, v)
                If TypeOf item Is DataRowView Then DirectCast(item, DataRowView).EndEdit()
            Catch ex As Exception
            Finally
                m_Filling = False
            End Try
        End Sub

        ''' <summary>Shows each cell as its column's FormatString gives it and applies the layout's
        ''' format conditions.</summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse TypeOf Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            Dim c As GridEXColumn = TryCast(Columns(e.ColumnIndex).Tag, GridEXColumn)
            If c Is Nothing Then Return
            e.Value = FormatValue(e.Value, c.FormatString)
            e.FormattingApplied = True
            For Each fc As GridEXFormatCondition In m_RootTable.FormatConditions
                ' A format condition here only changes the text colour, and only when its
                ' ForeColor is set, whereas the Janus grid applies the condition's whole format
                ' style, such as back colour and font.
                If fc.TargetColIndex = e.ColumnIndex AndAlso fc.ColIndex < Columns.Count AndAlso fc.ForeColor <> "" Then
                    If Matches(Rows(e.RowIndex).Cells(fc.ColIndex).Value, fc.ConditionOperator, fc.Value1, m_RootTable.Columns(fc.ColIndex).FormatString) Then
                        e.CellStyle.ForeColor = Color.FromName(fc.ForeColor)
                    End If
                End If
            Next
        End Sub

        Private Shared Function Matches(ByVal value As Object, ByVal op As ConditionOperator, ByVal value1 As Object, ByVal formatString As String) As Boolean
            ' Only Contains gets its own test; every other operator falls through to the equality
            ' test below, whereas the Janus ConditionOperator also covers ordering comparisons
            ' such as greater than.
            If op = ConditionOperator.Contains Then
                Return FormatValue(value, formatString).IndexOf(FormatValue(value1, ""), StringComparison.OrdinalIgnoreCase) >= 0
            End If
            Dim noValue As Boolean = value Is Nothing OrElse value Is DBNull.Value
            Dim noValue1 As Boolean = value1 Is Nothing OrElse value1 Is DBNull.Value
            If noValue OrElse noValue1 Then Return noValue AndAlso noValue1
            Try
                Return value = value1
            Catch ex As Exception
                Return value.ToString = value1.ToString
            End Try
        End Function

#End Region

#Region "Rows"

        ''' <summary>The current row, Nothing when there is none.</summary>
        Public Function GetRow() As GridEXRow
            If CurrentCell Is Nothing Then Return Nothing
            Return GetRow(CurrentCell.RowIndex)
        End Function

        Public Function GetRow(ByVal position As Integer) As GridEXRow
            If position < 0 OrElse position >= Rows.Count Then Return Nothing
            Return New GridEXRow(Me, Rows(position).Tag, position)
        End Function

        ''' <summary>The index of the current row, -1 when there is none.</summary>
        Public Property Row As Integer
            Get
                If CurrentCell Is Nothing Then Return -1
                Return CurrentCell.RowIndex
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows.Count Then Return
                Dim first As DataGridViewColumn = Nothing
                For Each c As DataGridViewColumn In Columns
                    If c.Visible AndAlso (first Is Nothing OrElse c.DisplayIndex < first.DisplayIndex) Then first = c
                Next
                If first Is Nothing Then Return
                CurrentCell = Rows(value).Cells(first.Index)
            End Set
        End Property

        Public Shadows ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Shadows Property SelectionMode As SelectionMode
            Get
                Return m_SelectionMode
            End Get
            Set(ByVal value As SelectionMode)
                m_SelectionMode = value
                MultiSelect = (value = Global.Janus.Windows.GridEX.SelectionMode.MultipleSelection)
            End Set
        End Property

        ''' <summary>The selected rows in grid order.</summary>
        Public ReadOnly Property SelectedItems As GridEXSelectedItemCollection
            Get
                Dim indexes As New List(Of Integer)
                For Each r As DataGridViewRow In SelectedRows
                    indexes.Add(r.Index)
                Next
                indexes.Sort()
                Dim items As New List(Of GridEXSelectedItem)
                For Each i As Integer In indexes
                    items.Add(New GridEXSelectedItem(GetRow(i)))
                Next
                Return New GridEXSelectedItemCollection(items)
            End Get
        End Property

        ''' <summary>Makes the first row (from startRow + direction) whose field matches value1 the
        ''' current row; numbers of different types compare by value.</summary>
        Public Function Find(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value1 As Object, Optional ByVal startRow As Integer = -1, Optional ByVal direction As Integer = 1) As Boolean
            Dim stepBy As Integer = If(direction < 0, -1, 1)
            Dim i As Integer = startRow + stepBy
            If startRow < 0 Then i = If(stepBy < 0, Rows.Count - 1, 0)
            While i >= 0 AndAlso i < Rows.Count
                If Matches(GetFieldValue(Rows(i).Tag, column.DataMember), conditionOperator, value1, column.FormatString) Then
                    Row = i
                    Return True
                End If
                i += stepBy
            End While
            Return False
        End Function

        Public Property AllowEdit As InheritableBoolean
            Get
                Return m_AllowEdit
            End Get
            Set(ByVal value As InheritableBoolean)
                m_AllowEdit = value
                [ReadOnly] = (value = InheritableBoolean.False)
            End Set
        End Property

#End Region

#Region "Columns and keys"

        ''' <summary>The column under a point in grid coordinates, Nothing outside the columns.</summary>
        Public Function ColumnFromPoint(ByVal x As Integer, ByVal y As Integer) As GridEXColumn
            Dim hit As HitTestInfo = HitTest(x, y)
            If hit.ColumnIndex < 0 Then Return Nothing
            Return TryCast(Columns(hit.ColumnIndex).Tag, GridEXColumn)
        End Function

        ''' <summary>A small window listing the columns that may be chosen; ticking shows a column.</summary>
        Public Sub ShowFieldChooser(ByVal owner As Object)
            ' The field chooser here is a checked list that shows or hides columns, whereas in the
            ' Janus grid columns are dragged between the chooser and the grid's header.
            Dim f As New Form
            f.Text = "Στήλες"
            f.FormBorderStyle = FormBorderStyle.SizableToolWindow
            f.ShowInTaskbar = False
            f.Size = New Size(200, 260)
            Dim list As New CheckedListBox
            list.Dock = DockStyle.Fill
            list.CheckOnClick = True
            Dim shown As New List(Of GridEXColumn)
            For Each c As GridEXColumn In m_RootTable.Columns
                If c.ShowInFieldChooser Then
                    shown.Add(c)
                    list.Items.Add(c.Caption, c.Visible)
                End If
            Next
            AddHandler list.ItemCheck, Sub(s As Object, e As ItemCheckEventArgs) shown(e.Index).Visible = (e.NewValue = CheckState.Checked)
            f.Controls.Add(list)
            f.Show(TryCast(owner, IWin32Window))
        End Sub

        ''' <summary>Enter, outside cell editing, presses the form's AcceptButton as a dialog expects.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then
                Dim f As Form = FindForm()
                If f IsNot Nothing AndAlso f.AcceptButton IsNot Nothing Then
                    f.AcceptButton.PerformClick()
                    Return True
                End If
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

#End Region

    End Class

End Namespace
