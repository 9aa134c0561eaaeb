' Replacement for SphinxClassLibrary (a .NET client for the Sphinx search server, not served here):
' only the types and members ProdutosPrateleiraSphinx calls.
Namespace SphinxClassLibrary

    Public Enum MatchModes
        All = 0
        Any = 1
        Phrase = 2
        [Boolean] = 3
        Extended = 4
        FullScan = 5
        Extended2 = 6
    End Enum

    Public Enum RankingModes
        ProximityBM25 = 0
        BM25 = 1
        None = 2
        WordCount = 3
        Proximity = 4
        MatchAny = 5
        FieldMask = 6
        SPH04 = 7
    End Enum

    Public Enum SortModes
        Relevance = 0
        AttrDesc = 1
        AttrAsc = 2
        TimeSegments = 3
        Extended = 4
    End Enum

    ''' <summary>One attribute value of a match, read as the type the caller asks for.</summary>
    Public Class AttrValue
        Private ReadOnly value As Object

        Public Sub New(ByVal value As Object)
            Me.value = value
        End Sub

        Public ReadOnly Property AsString As String
            Get
                Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property

        Public ReadOnly Property AsInt As Integer
            Get
                Return Convert.ToInt32(value, Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property

        Public ReadOnly Property AsFloat As Single
            Get
                Return Convert.ToSingle(value, Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property

        Public ReadOnly Property AsBoolean As Boolean
            Get
                Return Convert.ToInt64(value, Globalization.CultureInfo.InvariantCulture) <> 0
            End Get
        End Property
    End Class

    Public Class Match
        Public Property Id As Long
        Public Property Weight As Integer
        Public ReadOnly Property DicAttrValues As New Dictionary(Of String, AttrValue)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Class Result
        Public ReadOnly Property Matches As New List(Of Match)
        Public Property Total As Integer
        Public Property TotalFound As Integer
    End Class

    Partial Public Class SphinxClient
        Public Sub New(ByVal host As String, ByVal port As Integer)
            Me.Host = host
            Me.Port = port
        End Sub

        Public Property Host As String
        Public Property Port As Integer
        Public Property Mode As MatchModes = MatchModes.All
        Public Property Ranker As RankingModes = RankingModes.ProximityBM25
        Public Property Sort As SortModes = SortModes.Relevance
        Public Property Limit As Integer = 20
        Public ReadOnly Property FieldsWeights As New Dictionary(Of String, Integer)
    End Class

End Namespace
