' DataPortal_Fetch builds the list in one query, using the same SqlClient/OleDb switch as Gambar,
' and turns each reader row into a GambarInfo. Callers then find items either by position or by
' Id. The Id lookups are linear scans over the loaded items and return Nothing or False when no Id
' matches.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports Csla
Imports Csla.Data
Imports Velberex.Realestate.Win.Lib.Database
''' <summary>
''' Read-only list of the pictures of one property (all of them without criteria), sorted by Nama.
''' </summary>
<Serializable()> _
Public Class GambarList
    Inherits ReadOnlyListBase(Of GambarList, GambarInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Positional access: because an Integer overload sits beside this Long one, list(2L) returns
    ''' the third item while list(2) looks for Id 2; Convert.ToInt32 is needed under Option Strict
    ''' and throws if the index exceeds Integer range.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal Index As Long) As GambarInfo
        Get
            Return Items(Convert.ToInt32(Index))
        End Get
    End Property

    ''' <summary>
    ''' Returns the first item whose Id matches, or Nothing; it is the same search as GetItem.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal Id As Integer) As GambarInfo
        Get
            For Each Info As GambarInfo In Me
                If Info.Id.Equals(Id) Then
                    Return Info
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Function GetItem(ByVal Id As Integer) As GambarInfo
        For Each Info As GambarInfo In Me
            If Info.Id.Equals(Id) Then
                Return Info
            End If
        Next
        Return Nothing
    End Function

    Public Function Contains(ByVal Id As Integer) As Boolean
        For Each Info As GambarInfo In Me
            If Info.Id.Equals(Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Info.Equals compares through GetIdValue, so an item with the same Id counts as contained
    ''' even if it is a different instance.
    ''' </summary>
    Public Function Contains(ByVal Item As GambarInfo) As Boolean
        For Each Info As GambarInfo In Me
            If Info.Equals(Item) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Creates the list directly, bypassing the data portal, so it holds no items.
    ''' </summary>
    Public Shared Function EmptyList() As GambarList
        Return New GambarList()
    End Function

    Public Shared Function GetGambarList() As GambarList
        Return DataPortal.Fetch(Of GambarList)(New Criteria)
    End Function

    Public Shared Function GetGambarList(ByVal CriteriaInfo As CriteriaInfo) As GambarList
        Return DataPortal.Fetch(Of GambarList)(New Criteria(CriteriaInfo))
    End Function

    Private Sub New()
        ' Prevent direct creation
    End Sub

#End Region

#Region " Data Access "

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)
        ' Turned off so adding rows raises no ListChanged event per item; it is switched back on
        ' at the end, after both provider branches.
        RaiseListChangedEvents = False

        Dim sql As String = "SELECT * FROM MST_TBL_Gambar WHERE IdProperti=@IdProperti ORDER BY Nama ASC"
        ' Only IdProperti from CriteriaInfo is used; its Nama and Path have no effect on the
        ' query.
        If Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_Gambar ORDER BY Nama ASC"

        If getMode() = DatabaseMode.sqlserver Then
            Using cn As New SqlClient.SqlConnection(connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand()
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' The list is read-only to callers, so IsReadOnly is lifted only while
                            ' Add runs and restored once the reader is exhausted.
                            IsReadOnly = False
                            While dr.Read
                                ' Each GambarInfo reads the reader's current row, so it must be
                                ' built right after Read returns True.
                                Dim Info As GambarInfo = New GambarInfo(dr)
                                Add(Info)
                            End While
                            IsReadOnly = True
                        End Using

                    End With
                End Using
            End Using
        Else
            Using cn As New OleDb.OleDbConnection(connRealEstate6)
                cn.Open()
                Using cm As OleDb.OleDbCommand = cn.CreateCommand()
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = sql

                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)
                        End If

                        Using dr As New SafeDataReader(.ExecuteReader)
                            IsReadOnly = False
                            While dr.Read
                                Dim Info As GambarInfo = New GambarInfo(dr)
                                Add(Info)
                            End While
                            IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If

        ' Restored after loading so later changes notify bound controls again.
        RaiseListChangedEvents = True
    End Sub

#End Region

#Region " Nested Classes "

    ''' <summary>
    ''' The fetch tells the two query forms apart only by whether CriteriaInfo is Nothing.
    ''' </summary>
    <Serializable()> _
    Private Class Criteria

        Public CriteriaInfo As CriteriaInfo

        Public Sub New(ByVal CriteriaInfo As CriteriaInfo)
            Me.CriteriaInfo = CriteriaInfo
        End Sub

        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' This is a separate type from Gambar.CriteriaInfo, so callers build it with
    ''' GambarList.CriteriaInfo.NewCriteriaInfo(); only IdProperti is read by the fetch.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo

#Region " Properties "
        Private mNama As Single = 0.0
        Private mPath As String = String.Empty
        Private mIdProperti As String = String.Empty

        Public Property Nama() As Single
            Get
                Return mNama
            End Get
            Set(ByVal value As Single)
                mNama = value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return mPath
            End Get
            Set(ByVal value As String)
                mPath = value
            End Set
        End Property

        Public Property IdProperti() As String
            Get
                Return mIdProperti
            End Get
            Set(ByVal value As String)
                mIdProperti = value
            End Set
        End Property

#End Region

#Region " Factory Methods "

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

#End Region

        ''' <summary>
        ''' Private so instances come only from NewCriteriaInfo.
        ''' </summary>
        Private Sub New()

        End Sub

    End Class
#End Region

End Class
