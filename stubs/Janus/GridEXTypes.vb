' Stand-in for the Janus GridEX control library: columns, tables, rows, cells, layouts and the small
' helper types of Janus.Windows.GridEX, as far as the program uses them.

Namespace Janus.Windows.GridEX

    ''' <summary>
    ''' One column of the grid. Key names it for Columns(key) and Cells(key); DataMember names the field
    ''' it shows. Changes show at once in the displayed column.
    ''' </summary>
    Public Class GridEXColumn
        Private m_Caption As String = ""
        Private m_Visible As Boolean = True
        Private m_FormatString As String = ""

        Public Property Key As String = ""
        Public Property DataMember As String = ""
        Public Property ShowInFieldChooser As Boolean = True

        Friend Position As Integer
        Friend Width As Integer = 100
        Friend HeaderAlignment As String = ""
        Friend TextAlignment As String = ""
        Friend EditType As String = ""
        Friend ColumnType As String = ""
        Friend GridColumn As DataGridViewColumn

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
                If GridColumn IsNot Nothing Then GridColumn.HeaderText = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                If GridColumn IsNot Nothing Then GridColumn.Visible = value
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return m_FormatString
            End Get
            Set(ByVal value As String)
                m_FormatString = value
                If GridColumn IsNot Nothing AndAlso GridColumn.DataGridView IsNot Nothing Then GridColumn.DataGridView.InvalidateColumn(GridColumn.Index)
            End Set
        End Property
    End Class

    ''' <summary>The columns of a table; Item(key) ignores case and gives Nothing for an unknown key.</summary>
    Public Class GridEXColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXColumn)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As GridEXColumn
            Get
                For Each c As GridEXColumn In Me
                    If String.Compare(c.Key, key, True) = 0 Then Return c
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>The grid's table: its columns, format conditions and sort keys from the layout.</summary>
    Public Class GridEXTable
        Public Property Columns As New GridEXColumnCollection
        Friend FormatConditions As New List(Of GridEXFormatCondition)
        Friend SortKeys As New GridEXSortKeyCollection
    End Class

    ''' <summary>A layout condition: when the text of column ColIndex contains (or equals) Value1,
    ''' column TargetColIndex is drawn in ForeColor.</summary>
    Friend Class GridEXFormatCondition
        Friend ColIndex As Integer
        Friend TargetColIndex As Integer
        Friend ConditionOperator As ConditionOperator
        Friend Value1 As String = ""
        Friend ForeColor As String = ""
    End Class

    Public Class GridEXSortKey
        Friend ColIndex As Integer
        Friend Descending As Boolean
    End Class

    Public Class GridEXSortKeyCollection
        Inherits List(Of GridEXSortKey)
    End Class

    Public Class GridEXFilterCondition
    End Class

    Public Class GridEXGroupByCollection
    End Class

    ''' <summary>A displayed record: Position is its index in the grid, DataRow the bound item
    ''' (a DataRowView for tables, the element for arrays and collections).</summary>
    Public Class GridEXRow
        Private m_Grid As GridEX
        Private m_Item As Object
        Private m_Position As Integer
        Private m_Cells As GridEXCellCollection

        Friend Sub New(ByVal grid As GridEX, ByVal item As Object, ByVal position As Integer)
            m_Grid = grid
            m_Item = item
            m_Position = position
            m_Cells = New GridEXCellCollection(Me)
        End Sub

        Friend ReadOnly Property Grid As GridEX
            Get
                Return m_Grid
            End Get
        End Property

        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                Return m_Cells
            End Get
        End Property

        Public ReadOnly Property DataRow As Object
            Get
                Return m_Item
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                Return m_Position
            End Get
        End Property

        Public ReadOnly Property RowType As RowType
            Get
                Return Global.Janus.Windows.GridEX.RowType.Record
            End Get
        End Property
    End Class

    ''' <summary>The cells of a row, by column key (ignoring case) or column index. An unknown key throws.</summary>
    Public Class GridEXCellCollection
        Private m_Row As GridEXRow

        Friend Sub New(ByVal row As GridEXRow)
            m_Row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As GridEXCell
            Get
                Dim c As GridEXColumn = m_Row.Grid.RootTable.Columns(key)
                If c Is Nothing Then Throw New ArgumentException("Column '" & key & "' does not exist.")
                Return New GridEXCell(m_Row, c)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridEXCell
            Get
                Return New GridEXCell(m_Row, m_Row.Grid.RootTable.Columns(index))
            End Get
        End Property
    End Class

    ''' <summary>Value is the bound field's value; Text is that value formatted by the column's FormatString.</summary>
    Public Class GridEXCell
        Private m_Row As GridEXRow
        Private m_Column As GridEXColumn

        Friend Sub New(ByVal row As GridEXRow, ByVal column As GridEXColumn)
            m_Row = row
            m_Column = column
        End Sub

        Public ReadOnly Property Column As GridEXColumn
            Get
                Return m_Column
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return GridEX.GetFieldValue(m_Row.DataRow, m_Column.DataMember)
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return GridEX.FormatValue(Value, m_Column.FormatString)
            End Get
        End Property
    End Class

    Public Class GridEXSelectedItem
        Private m_Row As GridEXRow

        Friend Sub New(ByVal row As GridEXRow)
            m_Row = row
        End Sub

        Public Function GetRow() As GridEXRow
            Return m_Row
        End Function
    End Class

    Public Class GridEXSelectedItemCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridEXSelectedItem)

        Friend Sub New(ByVal items As IList(Of GridEXSelectedItem))
            MyBase.New(items)
        End Sub
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Private m_Row As GridEXRow

        Friend Sub New(ByVal row As GridEXRow)
            m_Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
            Get
                Return m_Row
            End Get
        End Property
    End Class

    Public Delegate Sub RowLoadEventHandler(ByVal sender As Object, ByVal e As RowLoadEventArgs)

    ''' <summary>A saved grid layout: LayoutString holds the GridEXLayoutData XML.</summary>
    Public Class GridEXLayout
        Public Property Key As String = ""
        Public Property IsCurrentLayout As Boolean
        Public Property LayoutString As String
        Public Property DataSource As Object
        Public Property DataMember As String = ""
    End Class

    Public Class GridEXLayoutCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXLayout)
        Private m_Grid As GridEX

        Friend Sub New(ByVal grid As GridEX)
            m_Grid = grid
        End Sub

        Public Sub AddRange(ByVal layouts() As GridEXLayout)
            For Each l As GridEXLayout In layouts
                Add(l)
            Next
            m_Grid.LayoutsChanged()
        End Sub
    End Class

    ''' <summary>Look settings of a row style; kept, not drawn.</summary>
    Public Class GridEXFormatStyle
        Public Property BackColor As Color
    End Class

    ''' <summary>Look settings of the cell editors; kept, not drawn.</summary>
    Public Class GridEXControlStyle
        Public Property ButtonAppearance As ButtonAppearance
    End Class

End Namespace
