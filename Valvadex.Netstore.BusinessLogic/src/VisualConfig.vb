' Reads and writes rows of the visual configuration table through a LINQ to SQL data context,
' where each row holds one named item value inside a numbered group. Every method opens its own
' context and disposes of it when it returns, so no tracked entities outlive a call. The update
' methods load matching rows, set each row's item value as a string, and persist all changes with
' one SubmitChanges call. On failure every method stores the exception text in the shared error
' message and rethrows it wrapped in an ApplicationException.
Imports Valvadex.Netstore.Dal
Imports System.Data.Linq.SqlClient
Imports System.Linq

''' <summary>
''' Classe utlizada para configurações da loja.
''' </summary>
Public Class VisualConfig

#Region " Properties "

    ''' <summary>
    ''' Shared by all callers and all methods of the class; it holds the text of the last failure
    ''' and is never cleared on success, so it can describe an earlier call.
    ''' </summary>
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns every visual item row of every group, with no filter or ordering.
    ''' </summary>
    Public Shared Function GetVisualItemsConfigList() As List(Of Dal.Tb_Config_Visual_Item)

        Using context As New NetstoreObjectsDataContext
            ' Tracking is turned off because the rows are only read, so the returned entities
            ' cannot be saved back through this context.
            context.ObjectTrackingEnabled = False

            Try
                Dim query = From c In context.Tb_Config_Visual_Items
                            Select c

                If query IsNot Nothing Then

                    Return query.ToList

                Else
                    m_ErrorMessage = "Nenhum registro localizado."
                    Return Nothing
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Rewrites the tag cloud items of the group whose cfgVisualID equals the location argument.
    ''' </summary>
    Public Shared Function UpdateConfigTagCloud(ByVal m_configCloudLocation As Integer, ByVal m_configCloudRankCount As String, ByVal m_configCloudScale As String, ByVal m_configCloudShowValues As Boolean, ByVal m_configCloudVisible As Boolean, ByVal m_configCloudCssClass As String) As Boolean

        Using context As New NetstoreObjectsDataContext

            Try
                ' If no row has this cfgVisualID, the loop below does nothing and the method still
                ' submits and returns True.
                Dim query = From c In context.Tb_Config_Visual_Items
                            Where c.cfgVisualID = m_configCloudLocation
                            Select c

                If query IsNot Nothing Then

                    For Each record In query
                        ' Item names are matched exactly and case-sensitively; rows in the group
                        ' with any other name keep their value.
                        Select Case record.cfgVisualItemName
                            Case "RankCount"
                                record.cfgVisualItemValue = m_configCloudRankCount
                            Case "ShowValues"
                                ' Boolean.ToString stores "True" or "False" here, unlike the
                                ' "1"/"0" form used for ShowBackToTop in UpdateConfigNotices.
                                record.cfgVisualItemValue = m_configCloudShowValues.ToString()
                            Case "Scale"
                                record.cfgVisualItemValue = m_configCloudScale
                            Case "Visible"
                                record.cfgVisualItemValue = m_configCloudVisible.ToString()
                            Case "CssClass"
                                record.cfgVisualItemValue = m_configCloudCssClass
                        End Select
                    Next

                    ' One SubmitChanges call writes every changed row of the group together.
                    context.SubmitChanges()

                    Return True
                Else
                    m_ErrorMessage = "O registro para alteração não foi localizado."
                    Return False
                End If
            Catch ex As Exception
                UpdateConfigTagCloud = False
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Erro ao atualizar configurações da loja.", ex)
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Updates the items of group 6, which is fixed in the query rather than passed in.
    ''' </summary>
    Public Shared Function UpdateConfigNotices(ByVal m_configShowBackToTop As Boolean, ByVal m_configPagerSettingsPosition As String, ByVal m_configItemSettingsImagePosition As String, ByVal m_configRowPerPage As Integer, ByVal m_configItemSettingsMaxLength As Integer) As Boolean

        Using context As New NetstoreObjectsDataContext

            Try
                Dim query = From c In context.Tb_Config_Visual_Items
                            Where c.cfgVisualID = 6
                            Select c

                If query IsNot Nothing Then

                    For Each record In query
                        Select Case record.cfgVisualItemName
                            Case "ShowBackToTop"
                                ' IIf returns Object, so ToString turns the chosen "1" or "0" into
                                ' the stored string; True is saved as "1".
                                record.cfgVisualItemValue = IIf(m_configShowBackToTop, "1", "0").ToString()
                            Case "PagerSettings.Position"
                                record.cfgVisualItemValue = m_configPagerSettingsPosition
                            Case "ItemSettings.ImagePosition"
                                record.cfgVisualItemValue = m_configItemSettingsImagePosition
                            Case "RowPerPage"
                                ' Integers are stored in decimal text form, so a RowPerPage of 10
                                ' is saved as "10".
                                record.cfgVisualItemValue = m_configRowPerPage.ToString()
                            Case "ItemSettings.MaxLength"
                                record.cfgVisualItemValue = m_configItemSettingsMaxLength.ToString()
                        End Select
                    Next

                    context.SubmitChanges()

                    Return True
                Else
                    m_ErrorMessage = "O registro para alteração não foi localizado."
                    Return False
                End If
            Catch ex As Exception
                UpdateConfigNotices = False
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Erro ao atualizar configurações das notícias.", ex)
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Changes the value of the single row identified by cfgVisualItemID.
    ''' </summary>
    Public Shared Function UpdateConfigVisualItem(ByVal m_cfgVisualItemID As Integer, ByVal m_cfgVisualItemValue As String) As Boolean

        Using context As New NetstoreObjectsDataContext

            Try
                ' FirstOrDefault yields Nothing when no row has this ID, which leads to the False
                ' branch below.
                Dim query = (From c In context.Tb_Config_Visual_Items
                             Where c.cfgVisualItemID = m_cfgVisualItemID
                             Select c).FirstOrDefault

                If query IsNot Nothing Then

                    'Perform the update
                    query.cfgVisualItemValue = m_cfgVisualItemValue

                    context.SubmitChanges()

                    Return True
                Else
                    m_ErrorMessage = "O registro para alteração não foi localizado."
                    Return False
                End If
            Catch ex As Exception
                UpdateConfigVisualItem = False
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Erro ao atualizar configurações das notícias.", ex)
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Changes the value of one item addressed by its group ID and item name instead of by its row
    ''' ID.
    ''' </summary>
    Public Shared Function UpdateConfigVisualItem(ByVal m_cfgVisualID As Integer, ByVal m_cfgVisualItemName As String, ByVal m_cfgVisualItemValue As String) As Boolean

        Using context As New NetstoreObjectsDataContext

            Try
                ' In this LINQ to SQL query the And operator is translated into a SQL AND, so both
                ' the group and the name must match; if several rows match, only the first one
                ' returned is updated.
                Dim query = (From c In context.Tb_Config_Visual_Items
                             Where (c.cfgVisualID = m_cfgVisualID) And (c.cfgVisualItemName = m_cfgVisualItemName)
                             Select c).FirstOrDefault

                If query IsNot Nothing Then

                    'Perform the update
                    query.cfgVisualItemValue = m_cfgVisualItemValue

                    context.SubmitChanges()

                    Return True
                Else
                    m_ErrorMessage = "O registro para alteração não foi localizado."
                    Return False
                End If
            Catch ex As Exception
                UpdateConfigVisualItem = False
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Erro ao atualizar configurações das notícias.", ex)
            End Try
        End Using

    End Function

#End Region

End Class
