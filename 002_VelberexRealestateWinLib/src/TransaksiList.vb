' Loads MST_TBL_Transaksi rows, sorted by Transaksi, into a read-only list of TransaksiInfo
' objects. The list can optionally be filtered to rows whose Transaksi equals a given text.
' GetTransaksiList passes a Criteria through the DataPortal to DataPortal_Fetch. DataPortal_Fetch
' chooses OleDb or SqlClient from Database.getMode and fills the list from a SafeDataReader. The
' lookup members then search the loaded items in memory without querying the database again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Csla

<Serializable()> _
Public Class TransaksiList
    Inherits ReadOnlyListBase(Of TransaksiList, TransaksiInfo)

#Region "Criteria"

    ''' <summary>
    ''' A Criteria whose CriteriaInfo is Nothing means no filter. The parameterless constructor is
    ''' the one GetTransaksiList() uses.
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
    ''' Has the same shape as Transaksi.CriteriaInfo but is a separate type, so the two cannot be
    ''' passed for each other. Instances come only from NewCriteriaInfo.
    ''' </summary>
    <Serializable()> _
    Public Class CriteriaInfo
        Private mTransaksi As String = String.Empty
        Public Property Transaksi() As String
            Set(ByVal value As String)
                mTransaksi = value
            End Set
            Get
                Return mTransaksi
            End Get
        End Property

        Public Shared Function NewCriteriaInfo() As CriteriaInfo
            Return New CriteriaInfo()
        End Function

        Private Sub New()

        End Sub
    End Class
#End Region

#Region "ReadOnly Items"
    ''' <summary>
    ''' The Int64 overload indexes by position, while the Integer overload below searches by Id, so
    ''' the argument type decides which runs. For example, list(2) with an Integer finds Id 2, but
    ''' list(2L) returns the third item.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Int64) As TransaksiInfo
        Get
            Return Items(Index)
        End Get
    End Property

    ''' <summary>
    ''' Linear search over the loaded items. It returns Nothing when no item has this Id.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Id As Integer) As TransaksiInfo
        Get
            For Each obj As TransaksiInfo In Me
                If obj.Id.Equals(Id) Then
                    Return obj
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Performs the same search as the Integer indexer, in method form, for callers that prefer a
    ''' method.
    ''' </summary>
    Public Function GetItem(ByVal Id As Integer) As TransaksiInfo
        For Each obj As TransaksiInfo In Me
            If obj.Id.Equals(Id) Then
                Return obj
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Applies LCase to both sides, so "Jual" and "JUAL" match. When nothing matches, the function
    ''' ends without a Return and yields False, the default Boolean value.
    ''' </summary>
    Public Overloads Function Contains(ByVal Transaksi As String) As Boolean
        For Each obj As TransaksiInfo In Me
            If LCase(obj.Transaksi).Equals(LCase(Transaksi)) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Compares the widened Int64 Id with the given value. Like the other overloads, it falls
    ''' through to the default False when no item matches.
    ''' </summary>
    Public Overloads Function Contains(ByVal Id As Int32) As Boolean
        For Each obj As TransaksiInfo In Me
            If obj.Id.Equals(Id) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Compares each item with TransaksiInfo.Equals. It returns False by default when the loop
    ''' finds nothing.
    ''' </summary>
    Public Overloads Function Contains(ByVal Item As TransaksiInfo) As Boolean
        For Each objitem As TransaksiInfo In Me
            If objitem.Equals(Item) Then
                Return True
            End If
        Next
    End Function

#End Region

#Region "Factory Methods"

    ''' <summary>
    ''' Returns an empty list without a data-portal call or any database access.
    ''' </summary>
    Public Shared Function EmptyList() As TransaksiList
        Return New TransaksiList()
    End Function

    Public Shared Function GetTransaksiList() As TransaksiList
        Return DataPortal.Fetch(Of TransaksiList)(New Criteria())
    End Function

    Public Shared Function GetTransaksiList(ByVal CriteriaInfo As CriteriaInfo) As TransaksiList
        Return DataPortal.Fetch(Of TransaksiList)(New Criteria(CriteriaInfo))
    End Function

    Private Sub New()

    End Sub
#End Region

#Region "Data Access"
    Private Overloads Sub DataPortal_Fetch(ByVal Criteria As Criteria)

        ' Turning off ListChanged events while loading avoids one notification per added row. They
        ' are switched back on after the list is filled.
        Me.RaiseListChangedEvents = False
        Dim sql As String = "SELECT * FROM MST_TBL_TRANSAKSI ORDER BY Transaksi ASC"
        ' A CriteriaInfo narrows the query to exact Transaksi matches. The parameter is added only
        ' in that case, because the unfiltered SQL has no placeholder.
        If Not Criteria.CriteriaInfo Is Nothing Then sql = "SELECT * FROM MST_TBL_TRANSAKSI WHERE Transaksi=@Transaksi ORDER BY Transaksi ASC"
If Not Database.getMode = DatabaseMode.sqlserver Then
        Using cnn As New OleDbConnection(Database.connRealEstate6())
            cnn.Open()
            Using cmd As OleDbCommand = cnn.CreateCommand()
                With cmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If Not Criteria.CriteriaInfo Is Nothing Then
                        .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
                    End If
                    Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                        ' The list is read-only to callers, so it is opened for writing only while
                        ' the reader's rows are added, then locked again.
                        Me.IsReadOnly = False
                        Do While dr.Read
                            Me.Add(New TransaksiInfo(dr))
                        Loop
                        Me.IsReadOnly = True
                    End Using
                End With
            End Using
        End Using
        Else
            Using cnn As New SqlConnection(Database.connRealEstate6())
                cnn.Open()
                Using cmd As SqlCommand = cnn.CreateCommand()
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        If Not Criteria.CriteriaInfo Is Nothing Then
                            .Parameters.AddWithValue("@Transaksi", Criteria.CriteriaInfo.Transaksi)
                        End If
                        Using dr As New Csla.Data.SafeDataReader(.ExecuteReader)
                            Me.IsReadOnly = False
                            Do While dr.Read
                                Me.Add(New TransaksiInfo(dr))
                            Loop
                            Me.IsReadOnly = True
                        End Using
                    End With
                End Using
            End Using
        End If
        ' Re-enables notifications after whichever branch ran has finished filling the list.
        Me.RaiseListChangedEvents = True
    End Sub
#End Region
End Class
