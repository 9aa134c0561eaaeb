' Plain stand-in for Telerik.Web.UI's RadGrid (a commercial UI control suite, not served here): only
' the settings objects and texts that RadControlsHelper.TranslateRadGrid sets and walks. It renders
' nothing. Its filter menu holds one item per filter function, named as the suite names them.
Namespace Telerik.Web.UI

    Public Class GridGroupPanel
        Public Property Text As String
    End Class

    Public Class GridPagerStyle
        Public Property NextPagesToolTip As String
        Public Property NextPageToolTip As String
        Public Property FirstPageToolTip As String
        Public Property LastPageToolTip As String
        Public Property PrevPagesToolTip As String
        Public Property PrevPageToolTip As String
        Public Property PagerTextFormat As String
    End Class

    Public Class GridCommandItemSettings
        Public Property AddNewRecordText As String
        Public Property RefreshText As String
    End Class

    Public Class GridColumn
        Public Property FilterImageToolTip As String
    End Class

    Public Class GridEditCommandColumn
        Inherits GridColumn
        Public Property CancelText As String
        Public Property EditText As String
        Public Property InsertText As String
        Public Property UpdateText As String
    End Class

    Public Class GridEditFormSettings
        Public ReadOnly Property EditColumn As New GridEditCommandColumn()
    End Class

    Public Class GridTableView
        ''' <summary>
        ''' Every text property in these classes starts as Nothing until it is set, whereas
        ''' Telerik's RadGrid gives them English defaults (NoMasterRecordsText is "No records to
        ''' display." and AddNewRecordText is "Add new record"). So a text left untranslated is
        ''' Nothing here but shows in English under the suite.
        ''' </summary>
        Public Property NoMasterRecordsText As String
        Public Property NoDetailRecordsText As String
        Public ReadOnly Property CommandItemSettings As New GridCommandItemSettings()
        Public ReadOnly Property RowIndicatorColumn As New GridColumn()
        Public ReadOnly Property ExpandCollapseColumn As New GridColumn()
        Public ReadOnly Property EditFormSettings As New GridEditFormSettings()
        Public ReadOnly Property PagerStyle As New GridPagerStyle()
        Public ReadOnly Property DetailTables As New List(Of GridTableView)
    End Class

    Public Class GridGroupingSettings
        Public Property CollapseTooltip As String
        Public Property ExpandTooltip As String
        Public Property GroupContinuedFormatString As String
        Public Property GroupContinuesFormatString As String
        Public Property GroupSplitDisplayFormat As String
        Public Property UnGroupTooltip As String
        Public Property UnGroupButtonTooltip As String
    End Class

    Public Class GridClientMessages
        Public Property DragToGroupOrReorder As String
        Public Property DragToResize As String
        Public Property DropHereToReorder As String
        Public Property PagerTooltipFormatString As String
    End Class

    Public Class GridClientSettings
        Public ReadOnly Property ClientMessages As New GridClientMessages()
    End Class

    Public Class GridSortingSettings
        Public Property SortedAscToolTip As String
        Public Property SortedDescToolTip As String
        Public Property SortToolTip As String
    End Class

    Public Class GridStatusBarSettings
        Public Property LoadingText As String
        Public Property ReadyText As String
    End Class

    Public Class GridHierarchySettings
        Public Property CollapseTooltip As String
        Public Property ExpandTooltip As String
        Public Property SelfCollapseTooltip As String
        Public Property SelfExpandTooltip As String
    End Class

    Public Class RadMenuItem
        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
        Public Property Text As String
    End Class

    Public Class GridFilterMenu
        Public ReadOnly Property Items As New List(Of RadMenuItem)(
            From name In {"NoFilter", "Contains", "DoesNotContain", "StartsWith", "EndsWith", "EqualTo", "NotEqualTo",
                          "GreaterThan", "LessThan", "GreaterThanOrEqualTo", "LessThanOrEqualTo", "Between", "NotBetween",
                          "IsEmpty", "NotIsEmpty", "IsNull", "NotIsNull"}
            Select New RadMenuItem(name))
    End Class

    Public Class RadGrid
        Public ReadOnly Property GroupPanel As New GridGroupPanel()
        Public ReadOnly Property PagerStyle As New GridPagerStyle()
        Public ReadOnly Property MasterTableView As New GridTableView()
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings()
        Public ReadOnly Property ClientSettings As New GridClientSettings()
        Public ReadOnly Property SortingSettings As New GridSortingSettings()
        Public ReadOnly Property StatusBarSettings As New GridStatusBarSettings()
        Public ReadOnly Property HierarchySettings As New GridHierarchySettings()
        Public ReadOnly Property FilterMenu As New GridFilterMenu()
    End Class

End Namespace
