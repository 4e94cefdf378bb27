' Loads a read-only, name-sorted list of video records through the CSLA data portal, either every
' video or only those of one property. The shared GetVideoList factories wrap an optional
' CriteriaInfo in the private Criteria class, and the portal then runs DataPortal_Fetch. That
' method chooses SQL Server or OLE DB from Database.getMode and builds one VideoInfo per row. The
' lookup members then scan the loaded items one by one.
Option Explicit On 

Imports System
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient

<Serializable()> _
Public Class VideoList
    Inherits Csla.ReadOnlyListBase(Of VideoList, VideoInfo)

#Region " Business Methods "

    ''' <summary>
    ''' Overload resolution picks by argument type: Item(3) calls the Integer overload and searches
    ''' by Id, while Item(3L) returns the item at position 3, the fourth one.
    ''' </summary>
    Public Overloads ReadOnly Property Item(ByVal Index As Long) As VideoInfo
        Get

            Return Me.Items(Index)

        End Get
    End Property
    ''' <summary>
    ''' Scans in list order and returns the first item whose Id matches, or Nothing when none does.
    ''' </summary>
    Public Overloads ReadOnly Property Item(ByVal Id As Integer) As VideoInfo
        Get
            Dim objVideo As VideoInfo
            For Each objVideo In Me
                If objVideo.Id.Equals(Id) Then

                    Return objVideo

                End If

            Next
            Return Nothing

        End Get
    End Property

    ''' <summary>
    ''' Does the same Id search as the Integer Item property, exposed as a method.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As VideoInfo
        Dim objVideo As VideoInfo
        For Each objVideo In Me
            If objVideo.Id.Equals(Id) Then
                Return objVideo
            End If

        Next
        Return Nothing


    End Function

    ''' <summary>
    ''' Returns True as soon as any item has the given Id, and False for an empty list.
    ''' </summary>
    Public Function Contains(ByVal Id As Integer) As Boolean
        Dim objVideo As VideoInfo
        For Each objVideo In Me
            If objVideo.Id.Equals(Id) Then
                Return True
            End If

        Next
        Return False

    End Function

    ''' <summary>
    ''' Uses VideoInfo.Equals, so a match depends on how VideoInfo defines equality.
    ''' </summary>
    Public Function Contains(ByVal Item As VideoInfo) As Boolean

        Dim objVideo As VideoInfo

        For Each objVideo In Me

            If objVideo.Equals(Item) Then

                Return True

            End If

        Next

        Return False

    End Function

#End Region

#Region " Factory Methods "

    ''' <summary>
    ''' Carries the optional filter to DataPortal_Fetch; a Nothing CriteriaInfo means no filter.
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
    ''' Builds an empty list directly, without going through the data portal or the database.
    ''' </summary>
    Public Shared Function EmptyList() As VideoList

        Return New VideoList

    End Function

    ''' <summary>
    ''' Criteria is built without a CriteriaInfo, so the fetch returns all videos.
    ''' </summary>
    Public Shared Function GetVideoList() As VideoList

        Return DataPortal.Fetch(Of VideoList)(New Criteria)

    End Function

    Public Shared Function GetVideoList(ByVal CriteriaInfo As CriteriaInfo) As VideoList

        Return DataPortal.Fetch(Of VideoList)(New Criteria(CriteriaInfo))

    End Function

    ''' <summary>
    ''' Private, so instances come only from the factory methods and the data portal.
    ''' </summary>
    Private Sub New()

        ' Prevent direct creation

    End Sub

    Private Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Stops change notifications while rows are added in bulk; they are turned back on at the
        ' end.
        Me.RaiseListChangedEvents = False

        Dim cmdtext As String

        'Select all videos of one property, or all videos when no criteria are given
        cmdtext = "SELECT * FROM MST_TBL_Video Where idproperti=@idproperti ORDER BY Nama"
        ' Replaces the filtered query, so no parameter is needed when there is no criteria.
        If Criteria.CriteriaInfo Is Nothing Then cmdtext = "SELECT * FROM MST_TBL_Video ORDER BY Nama"

        If Database.getMode = DatabaseMode.sqlserver Then
            Using cn As New SqlConnection(Database.connRealEstate6)
                cn.Open()
                Using cm As SqlClient.SqlCommand = cn.CreateCommand
                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = cmdtext


                        ' Adds the parameter only for the filtered query, so the query text and
                        ' the parameter list stay in step.
                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)

                        End If


                        Using dr As New SafeDataReader(.ExecuteReader)
                            ' The base list rejects Add while read-only, so it is unlocked only
                            ' for the load loop and locked again afterwards.
                            Me.IsReadOnly = False

                            While dr.Read
                                Me.Add(New VideoInfo(dr))
                            End While

                            Me.IsReadOnly = True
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
                        .CommandText = cmdtext


                        If Not Criteria.CriteriaInfo Is Nothing Then

                            .Parameters.AddWithValue("@IdProperti", Criteria.CriteriaInfo.IdProperti)

                        End If


                        Using dr As New SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False
                            While dr.Read
                                Me.Add(New VideoInfo(dr))
                            End While

                            Me.IsReadOnly = True
                        End Using
                    End With


                End Using
            End Using
        End If


        Me.RaiseListChangedEvents = True

    End Sub

#End Region

#Region " CriteriaInfo "

    <Serializable()> _
    Public Class CriteriaInfo

#Region " Variables "

        Private mNama As Single = 0
        Private mPath As String = String.Empty
        Private mIdProperti As String = String.Empty


#End Region

#Region " Properties "

        Public Property Nama() As Single
            Get

                Return mNama

            End Get
            Set(ByVal Value As Single)

                mNama = Value

            End Set
        End Property

        Public Property Path() As String
            Get

                Return mPath

            End Get
            Set(ByVal Value As String)

                mPath = Value

            End Set
        End Property
        ''' <summary>
        ''' This is the only CriteriaInfo value that DataPortal_Fetch reads.
        ''' </summary>
        Public Property IdProperti() As String
            Get

                Return mIdProperti

            End Get
            Set(ByVal Value As String)

                mIdProperti = Value

            End Set
        End Property

#End Region

#Region " Factory Methods "

        Public Shared Function NewCriteriaInfo() As CriteriaInfo

            Return New CriteriaInfo


        End Function

        ''' <summary>
        ''' Private, so callers must use NewCriteriaInfo.
        ''' </summary>
        Private Sub New()

        End Sub

#End Region

    End Class

#End Region

End Class
