' Stand-in for the RadGrid of Telerik UI for ASP.NET AJAX, which no registry serves: the members that
' the page calls, handed on to ASP.NET's own GridView, which binds template columns, keeps data keys,
' pages, renders sort links and rebuilds the rows from view state on a postback. Client-only settings
' are kept and not acted on.
Namespace Telerik.Web.UI

    Public Class RadGrid
        Inherits GridView

        Public Event NeedDataSource(sender As Object, e As GridNeedDataSourceEventArgs)
        Public Event ItemDataBound(sender As Object, e As GridItemEventArgs)

        Public Sub New()
            MasterTableView = New GridTableView(Me)
        End Sub

        Public ReadOnly Property MasterTableView As GridTableView
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings
        Public ReadOnly Property ClientSettings As New GridClientSettings
        Public ReadOnly Property FilterMenu As New GridFilterMenu
        Public Shadows ReadOnly Property PagerStyle As New GridPagerStyle
        Public Property Skin As String
        Public Property ShowStatusBar As Boolean
        Public Property EnableLinqExpressions As Boolean

        Public Property CurrentPageIndex As Integer
            Get
                Return PageIndex
            End Get
            Set(value As Integer)
                PageIndex = value
            End Set
        End Property

        ' Asks for the data through NeedDataSource and binds it, in the order of the last sort.
        Public Sub Rebind()
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())
            Dim sort As String = ViewState("Sort")
            If sort <> "" AndAlso TypeOf DataSource Is DataTable Then DataSource = New DataView(DataSource, "", sort, DataViewRowState.CurrentRows)
            DataBind()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            If Not Page.IsPostBack Then Rebind()
        End Sub

        Protected Overrides Function CreateRow(rowIndex As Integer, dataSourceIndex As Integer, rowType As DataControlRowType, rowState As DataControlRowState) As GridViewRow
            If rowType = DataControlRowType.DataRow Then Return New GridDataItem(rowIndex, dataSourceIndex, rowType, rowState)
            Return New GridItem(rowIndex, dataSourceIndex, rowType, rowState)
        End Function

        Protected Overrides Sub OnRowDataBound(e As GridViewRowEventArgs)
            MyBase.OnRowDataBound(e)
            RaiseEvent ItemDataBound(Me, New GridItemEventArgs With {.Item = e.Row})
        End Sub

        Protected Overrides Sub OnPageIndexChanging(e As GridViewPageEventArgs)
            PageIndex = e.NewPageIndex
            Rebind()
            e.Cancel = True
        End Sub

        ' A second click on the sorted column reverses the order.
        Protected Overrides Sub OnSorting(e As GridViewSortEventArgs)
            ' A third click sorts ascending again. Telerik's RadGrid, whose natural sort is on by
            ' default, would clear the sort on a third click instead.
            ViewState("Sort") = If(ViewState("Sort") = e.SortExpression, e.SortExpression & " DESC", e.SortExpression)
            Rebind()
            e.Cancel = True
        End Sub

    End Class

    Public Class GridItem
        Inherits GridViewRow

        Public Sub New(rowIndex As Integer, dataItemIndex As Integer, rowType As DataControlRowType, rowState As DataControlRowState)
            MyBase.New(rowIndex, dataItemIndex, rowType, rowState)
        End Sub
    End Class

    Public Class GridDataItem
        Inherits GridItem

        Public Sub New(rowIndex As Integer, dataItemIndex As Integer, rowType As DataControlRowType, rowState As DataControlRowState)
            MyBase.New(rowIndex, dataItemIndex, rowType, rowState)
        End Sub

        Public Function GetDataKeyValue(keyName As String) As Object
            Return CType(NamingContainer, RadGrid).DataKeys(RowIndex)(keyName)
        End Function
    End Class

    ' The grid's one table: its keys and columns are the GridView's own.
    Public Class GridTableView
        Private ReadOnly grid As RadGrid

        Public Sub New(grid As RadGrid)
            Me.grid = grid
            Columns = New GridColumnCollection With {.Fields = grid.Columns}
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public Property ClientDataKeyNames As String()

        Public Property DataKeyNames As String()
            Get
                Return grid.DataKeyNames
            End Get
            Set(value As String())
                grid.DataKeyNames = value
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Friend Fields As DataControlFieldCollection

        Public Sub Add(column As GridTemplateColumn)
            Fields.Add(column)
        End Sub
    End Class

    Public Class GridTemplateColumn
        Inherits TemplateField

        Public Property UniqueName As String
        Public Property DataField As String
        Public Property DataType As Type
        Public Property AllowFiltering As Boolean
    End Class

    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    Public Class GridItemEventArgs
        Inherits EventArgs

        Public Property Item As GridItem
    End Class

    Public Class GridFilterMenu
        Inherits RadMenu
    End Class

    Public Class GridPagerStyle
        Public Property Mode As GridPagerMode
    End Class

    ''' <summary>
    ''' Only Advanced is defined here. Telerik's GridPagerMode also has NextPrev, NumericPages,
    ''' NextPrevAndNumeric and other modes.
    ''' </summary>
    Public Enum GridPagerMode
        Advanced
    End Enum

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean
    End Class

    Public Class GridClientSettings
        Public Enum GridColumnsReorderMethod
            Reorder
        End Enum

        Public Property AllowColumnsReorder As Boolean
        Public Property ReorderColumnsOnClient As Boolean
        Public Property ColumnsReorderMethod As GridColumnsReorderMethod
        Public Property EnableRowHoverStyle As Boolean
        Public ReadOnly Property Selecting As New GridSelecting
        Public ReadOnly Property Resizing As New GridResizing
    End Class

    Public Class GridSelecting
        Public Property AllowRowSelect As Boolean
    End Class

    Public Class GridResizing
        Public Property AllowResizeToFit As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowRowResize As Boolean
        Public Property ResizeGridOnColumnResize As Boolean
        Public Property ClipCellContentOnResize As Boolean
        Public Property EnableRealTimeResize As Boolean
    End Class

End Namespace
