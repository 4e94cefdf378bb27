' Fills a read-only collection of HargaPencarianInfo through the DataPortal and provides lookups
' by list position, by Id, by description and by item. The fetch unlocks the list, adds one info
' for each reader row and locks it again, with list-changed events turned off while it loads.
' Criteria, holding an optional CriteriaInfo, decides whether the query is filtered.
Imports Csla
Imports Csla.DataPortal
Imports Csla.Data


Imports System.Data
Imports System.Data.SqlClient


''' <summary>
''' Read-only list of all search price ranges, or of those matching its criteria, ordered by
''' HargaMin and then HargaMax.
''' </summary>
<Serializable()> _
Public Class HargaPencarianList
    Inherits ReadOnlyListBase(Of HargaPencarianList, HargaPencarianInfo)

    ''' <summary>
    ''' A Long argument indexes by position, while the Integer overload below searches by Id;
    ''' list(2) with an Integer literal finds Id 2, and list(2L) returns the third item.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Index As Long) As HargaPencarianInfo
        Get
            ' Convert.ToInt32 throws OverflowException for an index beyond the Int32 range, and an
            ' index past the end throws from Items.
            Return Items(Convert.ToInt32(Index))
        End Get
    End Property


    ''' <summary>
    ''' Scans in list order and returns the first info with this Id, or Nothing when none matches.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Id As Integer) As HargaPencarianInfo
        Get
            For Each info As HargaPencarianInfo In Me
                If info.Id.Equals(Id) Then Return info
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Does the same lookup as the Integer indexer, as a named method.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As HargaPencarianInfo
        For Each info As HargaPencarianInfo In Me
            If info.Id.Equals(Id) Then Return info
        Next
        Return Nothing
    End Function

    Public Function Contains(ByVal keterangan As String) As Boolean
        For Each info As HargaPencarianInfo In Me
            ' String.Equals is case-sensitive and ordinal, so "A" does not match "a".
            If info.Keterangan.Equals(keterangan) Then Return True
        Next
        Return False
    End Function

    Public Function Contains(ByVal Id As Integer) As Boolean
        For Each info As HargaPencarianInfo In Me
            If info.Id.Equals(Id) Then Return True
        Next
        Return False
    End Function

    Public Function Contains(ByVal Item As HargaPencarianInfo) As Boolean
        For Each info As HargaPencarianInfo In Me
            ' Info equality goes by Id, so an item with the same Id counts as contained even if
            ' its other values differ.
            If info.Equals(Item) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns a list with no rows and does not query the database.
    ''' </summary>
    Public Shared Function EmptyList() As HargaPencarianList
        Return New HargaPencarianList()
    End Function

    Public Shared Function GetHargaPencarianList() As HargaPencarianList
        Return DataPortal.Fetch(Of HargaPencarianList)(New Criteria())
    End Function

    Public Shared Function GetHargaPencarianList(ByVal CriteriaInfo As CriteriaInfo) As HargaPencarianList
        Return DataPortal.Fetch(Of HargaPencarianList)(New Criteria(CriteriaInfo))
    End Function

    ''' <summary>
    ''' Private, so instances come only from the shared factories or the DataPortal.
    ''' </summary>
    Private Sub New()
        ' prevent direct create
    End Sub


    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Turning off ListChanged avoids raising an event for every Add; it is turned back on
        ' after either branch finishes.
        RaiseListChangedEvents = False
        Dim cmdText As String = "SELECT * " & _
                               "FROM MST_TBL_HargaPencarian ORDER BY " & _
                               "HargaMin, HargaMax ASC"
        ' The filter needs exact equality on all three values, and the rows are still sorted by
        ' HargaMin, then HargaMax.
        If Criteria.CriteriaInfo IsNot Nothing Then cmdText = "SELECT * FROM MST_TBL_HargaPencarian WHERE Keterangan=@Keterangan AND HargaMin=@HargaMin AND HargaMax=@HargaMax ORDER BY HargaMin, HargaMax ASC"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText

                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

                            .Parameters.AddWithValue("@HargaMin", Criteria.CriteriaInfo.HargaMin)

                            .Parameters.AddWithValue("@HargaMax", Criteria.CriteriaInfo.HargaMax)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' The base class rejects Add while IsReadOnly is True, so the list is
                            ' unlocked only for the read loop and locked again before the reader
                            ' closes.
                            IsReadOnly = False
                            Dim info As HargaPencarianInfo
                            While dr.Read
                                info = New HargaPencarianInfo(dr)
                                Me.Add(info)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdText

                        ' OleDb binds by position, so these parameters follow the order of the
                        ' markers in the filtered query.
                        If Criteria.CriteriaInfo IsNot Nothing Then
                            .Parameters.AddWithValue("@Keterangan", Criteria.CriteriaInfo.Keterangan)

                            .Parameters.AddWithValue("@HargaMin", Criteria.CriteriaInfo.HargaMin)

                            .Parameters.AddWithValue("@HargaMax", Criteria.CriteriaInfo.HargaMax)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            IsReadOnly = False
                            Dim info As HargaPencarianInfo
                            While dr.Read
                                info = New HargaPencarianInfo(dr)
                                Me.Add(info)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If

        RaiseListChangedEvents = True
    End Sub


#Region "Criteria/CriteriaInfo"

    ''' <summary>
    ''' The parameterless constructor means no filter, because the fetch checks whether CriteriaInfo
    ''' is Nothing.
    ''' </summary>
    <Serializable()> Private Class Criteria

        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()
            'Do Nothing
        End Sub
    End Class

    ''' <summary>
    ''' This type is separate from HargaPencarian.CriteriaInfo, though shaped the same, so an
    ''' instance of one cannot be passed where the other is expected.
    ''' </summary>
    <Serializable()> Public Class CriteriaInfo
        Private mKeterangan As String = String.Empty
        Private mHargaMin As Long = -1
        Private mHargaMax As Long = -1

        Public Property Keterangan() As String
            Get
                Return mKeterangan
            End Get
            Set(ByVal Value As String)
                mKeterangan = Value
            End Set
        End Property

        Public Property HargaMin() As Long
            Get
                Return mHargaMin
            End Get
            Set(ByVal Value As Long)
                mHargaMin = Value
            End Set
        End Property

        Public Property HargaMax() As Long
            Get
                Return mHargaMax
            End Get
            Set(ByVal Value As Long)
                mHargaMax = Value
            End Set
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()
            'nothing to do
        End Sub

    End Class

#End Region 'criteria / criteria info


End Class
