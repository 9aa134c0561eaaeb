' Sends daily visitor statistics to the database through a stored procedure, after first combining
' queued TrackerRequest entries. FlushRequestQueueCache drains the caller's queue and folds
' consecutive entries that share a calendar date into the first entry of that run. It then passes
' each folded entry to IncrementTracker. If the database fails, the unsent entries go back to the
' tail of the queue and the exception is rethrown, so a later flush can retry them.
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlClient
Imports Valvadex.Netstore.Common.CommonProject
Imports System.Collections.Generic

Public Class Tracker
    ''' <summary>
    ''' Calls the stored procedure with the date and both counts. Any affected-row count other than
    ''' exactly 1 counts as a failure and raises an exception.
    ''' </summary>
    Private Shared Sub IncrementTracker(ByVal trackerReq As TrackerRequest)
        Dim connString As String = ConfigurationManager.ConnectionStrings("NetstoreConnection").ConnectionString
        Using conn As SqlConnection = New SqlConnection(connString)
            Using cmd As SqlCommand = New SqlCommand("nsp_Statistics_IncrementTracker", conn)
                conn.Open()
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("TrackerDate", SqlDbType.SmallDateTime).Value = trackerReq.TrackerDate
                cmd.Parameters.Add("UniqueUsers", SqlDbType.Int).Value = trackerReq.UniqueUsers
                cmd.Parameters.Add("PageViews", SqlDbType.Int).Value = trackerReq.PageViews
                Dim result As Integer = cmd.ExecuteNonQuery()
                If result <> 1 Then
                    Throw New Exception("Could not increment tracker.")
                End If
            End Using
        End Using
    End Sub

    Public Shared Sub FlushRequestQueueCache(ByVal trackerReqQueue As Queue(Of TrackerRequest))
        Dim currentTrackerReq As TrackerRequest
        Dim previousTrackerReq As TrackerRequest = Nothing
        currentTrackerReq = Nothing

        While trackerReqQueue.Count > 0
            currentTrackerReq = trackerReqQueue.Dequeue()

            ' The first dequeued entry becomes the running total. Later entries for the same day
            ' are added into this same object, so it is changed in place.
            If previousTrackerReq Is Nothing Then
                previousTrackerReq = currentTrackerReq
            Else
                ' Only year, month and day are compared, so times are ignored, and only adjacent
                ' entries merge. For example, dates 1st, 1st, 2nd, 1st give three calls: the 1st
                ' with the first two summed, then the 2nd, then the 1st.
                If previousTrackerReq.TrackerDate.Year = currentTrackerReq.TrackerDate.Year AndAlso previousTrackerReq.TrackerDate.Month = currentTrackerReq.TrackerDate.Month AndAlso previousTrackerReq.TrackerDate.Day = currentTrackerReq.TrackerDate.Day Then
                    ' For example, entries of (2 users, 5 views) and (1 user, 3 views) on one day
                    ' become one call with 3 users and 8 views.
                    previousTrackerReq.UniqueUsers += currentTrackerReq.UniqueUsers
                    previousTrackerReq.PageViews += currentTrackerReq.PageViews
                Else
                    Try
                        IncrementTracker(previousTrackerReq)
                        previousTrackerReq = currentTrackerReq
                    Catch ex As Exception
                        ' Both the unsent total and the entry that ended its run go back at the
                        ' tail, behind any entries not yet dequeued, so their original order is
                        ' not kept.
                        trackerReqQueue.Enqueue(previousTrackerReq)
                        trackerReqQueue.Enqueue(currentTrackerReq)
                        Throw ex
                    End Try
                End If
            End If
        End While

        ' The last run is sent after the loop. An empty queue leaves this Nothing, and nothing is
        ' sent.
        If previousTrackerReq IsNot Nothing Then
            Try
                IncrementTracker(previousTrackerReq)
            Catch ex As Exception
                trackerReqQueue.Enqueue(previousTrackerReq)
                Throw ex
            End Try
        End If
    End Sub
End Class

''' <summary>
''' Mutable holder for one day's counts. The setters let the flush add later entries into it.
''' </summary>
Public NotInheritable Class TrackerRequest
    Private m_trackerDate As Date
    Private m_uniqueUsers As Integer
    Private m_pageViews As Integer

    Public Sub New(ByVal trackerDate As Date, ByVal uniqueUsers As Integer, ByVal pageViews As Integer)
        m_trackerDate = trackerDate
        m_uniqueUsers = uniqueUsers
        m_pageViews = pageViews
    End Sub

    Public Property TrackerDate() As Date
        Get
            Return m_trackerDate
        End Get
        Set(ByVal value As Date)
            m_trackerDate = value
        End Set
    End Property

    Public Property UniqueUsers() As Integer
        Get
            Return m_uniqueUsers
        End Get
        Set(ByVal value As Integer)
            m_uniqueUsers = value
        End Set
    End Property

    Public Property PageViews() As Integer
        Get
            Return m_pageViews
        End Get
        Set(ByVal value As Integer)
            m_pageViews = value
        End Set
    End Property
End Class
