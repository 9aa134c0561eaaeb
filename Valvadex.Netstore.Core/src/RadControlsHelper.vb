' Localizes the interface text of a Telerik RadGrid into Portuguese by assigning fixed strings to
' its labels, tooltips and format strings. The one shared method works on the grid object the
' caller passes in and changes it in place, returning nothing and keeping no state of its own. It
' sets grid-level settings first, then the master table view, then each direct detail table, then
' grouping, client, sorting, status and hierarchy texts. Finally it renames the filter menu
' entries by matching their current English text.
Imports Telerik.Web.UI

''' <summary>
''' The private constructor below means the class has no instances and is used only through its
''' shared method.
''' </summary>
Public NotInheritable Class RadControlsHelper
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Every assignment dereferences rGrid, so passing Nothing raises a NullReferenceException on
    ''' the first line.
    ''' </summary>
    Public Shared Sub TranslateRadGrid(ByVal rGrid As RadGrid)
        rGrid.GroupPanel.Text = "Arraste o nome da coluna e solte aqui para agrupar pela coluna"

        rGrid.PagerStyle.NextPagesToolTip = "Próximas Páginas"
        rGrid.PagerStyle.NextPageToolTip = "Próxima Página"
        rGrid.PagerStyle.FirstPageToolTip = "Primeira Página"
        rGrid.PagerStyle.LastPageToolTip = "Última Página"
        rGrid.PagerStyle.PrevPagesToolTip = "Páginas Anteriores"
        rGrid.PagerStyle.PrevPageToolTip = "Página Anterior"
        ' This exact format string is repeated for the master table and for each detail table, so
        ' changing it here alone leaves the other levels showing the old text. Placeholders {0} to
        ' {5} must stay, because the grid fills them in.
        rGrid.PagerStyle.PagerTextFormat = "Paginação: {4} Exibindo página {0} de {1}, itens {2} até {3} de {5}."

        rGrid.MasterTableView.NoMasterRecordsText = "Nenhum registro encontrado."
        rGrid.MasterTableView.NoDetailRecordsText = "Nenhum sub-registro encontrado."
        rGrid.MasterTableView.CommandItemSettings.AddNewRecordText = "Adicionar novo registro"
        rGrid.MasterTableView.CommandItemSettings.RefreshText = "Recarregar"
        rGrid.MasterTableView.RowIndicatorColumn.FilterImageToolTip = "Filtrar"
        rGrid.MasterTableView.ExpandCollapseColumn.FilterImageToolTip = "Filtrar"
        rGrid.MasterTableView.EditFormSettings.EditColumn.CancelText = "Cancelar"
        rGrid.MasterTableView.EditFormSettings.EditColumn.EditText = "Editar"
        rGrid.MasterTableView.EditFormSettings.EditColumn.InsertText = "Inserir"
        rGrid.MasterTableView.EditFormSettings.EditColumn.UpdateText = "Atualizar"
        rGrid.MasterTableView.EditFormSettings.EditColumn.FilterImageToolTip = "Filtrar"

        ' The master table view carries its own PagerStyle, separate from the grid-level one set
        ' above, so the same tooltips are assigned again here.
        rGrid.MasterTableView.PagerStyle.NextPagesToolTip = "Próximas Páginas"
        rGrid.MasterTableView.PagerStyle.NextPageToolTip = "Próxima Página"
        rGrid.MasterTableView.PagerStyle.PrevPagesToolTip = "Páginas Anteriores"
        rGrid.MasterTableView.PagerStyle.PrevPageToolTip = "Página Anterior"
        rGrid.MasterTableView.PagerStyle.PagerTextFormat = "Paginação: {4} Exibindo página {0} de {1}, itens {2} até {3} de {5}."
        rGrid.MasterTableView.PagerStyle.FirstPageToolTip = "Primeira Página"
        rGrid.MasterTableView.PagerStyle.LastPageToolTip = "Última Página"

        ' Only the master table's direct detail tables are visited. A detail table nested inside
        ' another detail table keeps its default texts.
        For Each detail As GridTableView In rGrid.MasterTableView.DetailTables
            detail.NoMasterRecordsText = "Nenhum registro encontrado."
            detail.NoDetailRecordsText = "Nenhum sub-registro encontrado."
            detail.CommandItemSettings.AddNewRecordText = "Adicionar novo registro"
            detail.CommandItemSettings.RefreshText = "Recarregar"
            detail.RowIndicatorColumn.FilterImageToolTip = "Filtrar"
            detail.ExpandCollapseColumn.FilterImageToolTip = "Filtrar"
            detail.EditFormSettings.EditColumn.CancelText = "Cancelar"
            detail.EditFormSettings.EditColumn.EditText = "Editar"
            detail.EditFormSettings.EditColumn.InsertText = "Inserir"
            detail.EditFormSettings.EditColumn.UpdateText = "Atualizar"
            detail.EditFormSettings.EditColumn.FilterImageToolTip = "Filtrar"

            detail.PagerStyle.NextPagesToolTip = "Próximas Páginas"
            detail.PagerStyle.NextPageToolTip = "Próxima Página"
            detail.PagerStyle.PrevPagesToolTip = "Páginas Anteriores"
            detail.PagerStyle.PrevPageToolTip = "Página Anterior"
            detail.PagerStyle.PagerTextFormat = "Paginação: {4} Exibindo página {0} de {1}, itens {2} até {3} de {5}."
            detail.PagerStyle.FirstPageToolTip = "Primeira Página"
            detail.PagerStyle.LastPageToolTip = "Última Página"

        Next

        ' The grouping texts are set once on the grid, not per table, so they apply wherever
        ' grouping appears.
        rGrid.GroupingSettings.CollapseTooltip = "Fechar grupo"
        rGrid.GroupingSettings.ExpandTooltip = "Expandir grupo"
        rGrid.GroupingSettings.GroupContinuedFormatString = "... continuação do grupo da página anterior."
        rGrid.GroupingSettings.GroupContinuesFormatString = "Grupo continua na próxima página."
        rGrid.GroupingSettings.GroupSplitDisplayFormat = "Mostrando {0} de {1} itens."
        rGrid.GroupingSettings.UnGroupTooltip = "Arraste para fora da barra para remover o grupo."
        rGrid.GroupingSettings.UnGroupButtonTooltip = "Clique aqui para remover o grupo."

        rGrid.ClientSettings.ClientMessages.DragToGroupOrReorder = "Arraste para agrupar ou reordenar"
        rGrid.ClientSettings.ClientMessages.DragToResize = "Arraste para redimensionar"
        rGrid.ClientSettings.ClientMessages.DropHereToReorder = "Solte aqui para reordenar"
        ' This tooltip string contains HTML bold tags around the two page-number placeholders, so
        ' any edit must keep the tags balanced.
        rGrid.ClientSettings.ClientMessages.PagerTooltipFormatString = "Página: <b>{0}</b> de <b>{1}</b> páginas"

        rGrid.SortingSettings.SortedAscToolTip = "Ordem crescente"
        rGrid.SortingSettings.SortedDescToolTip = "Ordem decrescente"
        rGrid.SortingSettings.SortToolTip = "Clique aqui para ordenar"

        rGrid.StatusBarSettings.LoadingText = "Carregando..."
        rGrid.StatusBarSettings.ReadyText = "OK"

        rGrid.HierarchySettings.CollapseTooltip = "Fechar"
        rGrid.HierarchySettings.ExpandTooltip = "Expandir"
        rGrid.HierarchySettings.SelfCollapseTooltip = "Fechar referência própria"
        rGrid.HierarchySettings.SelfExpandTooltip = "Expandir referência própria"

        ' The filter menu is taken from the grid as a whole, so the renaming below is done once
        ' rather than per table.
        Dim menu As GridFilterMenu = rGrid.FilterMenu

        ' Each item is matched on its current Text, so a renamed item matches no case afterwards.
        ' Calling the method twice therefore leaves the Portuguese texts unchanged. For example,
        ' "Contains" becomes "Contém" on the first call, and "Contém" matches nothing on the
        ' second.
        For Each item As RadMenuItem In menu.Items
            Select Case item.Text
                Case "NoFilter"
                    item.Text = "Nenhum Filtro"
                    Exit Select
                Case "Contains"
                    item.Text = "Contém"
                    Exit Select
                Case "DoesNotContain"
                    item.Text = "Não Contém"
                    Exit Select
                Case "StartsWith"
                    item.Text = "Inicia com"
                    Exit Select
                Case "EndsWith"
                    item.Text = "Termina com"
                    Exit Select
                Case "EqualTo"
                    item.Text = "Igual a"
                    Exit Select
                Case "NotEqualTo"
                    item.Text = "Diferente de"
                    Exit Select
                Case "GreaterThan"
                    item.Text = "Maior que"
                    Exit Select
                Case "LessThan"
                    item.Text = "Menor que"
                    Exit Select
                Case "GreaterThanOrEqualTo"
                    item.Text = "Maior ou igual a"
                    Exit Select
                Case "LessThanOrEqualTo"
                    item.Text = "Menor ou igual a"
                    Exit Select
                Case "Between"
                    item.Text = "Está entre"
                    Exit Select
                Case "NotBetween"
                    item.Text = "Não está entre"
                    Exit Select
                Case "IsEmpty"
                    item.Text = "Está em branco"
                    Exit Select
                Case "NotIsEmpty"
                    item.Text = "Não está em branco"
                    Exit Select
                Case "IsNull"
                    item.Text = "Está nulo"
                    Exit Select
                Case "NotIsNull"
                    item.Text = "Não está nulo"
                    ' Any menu item whose text is not one of the listed English names falls
                    ' through the Select unmatched and keeps its original text.
                    Exit Select
            End Select
        Next
    End Sub
End Class
