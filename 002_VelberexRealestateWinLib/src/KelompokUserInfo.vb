' Read-only snapshot of one user-group row, holding an Id and a KelompokUser name. The Friend
' constructor fills it from a SafeDataReader row, and the setters are Friend, which limits changes
' to this assembly.
Imports System
Imports Csla
Imports Csla.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb


<Serializable()> _
Public Class KelompokUserInfo
    Inherits ReadOnlyBase(Of KelompokUserInfo)

    '#Region "Business Methods"

    Private mId As Long = -1
    Private mKelompokUser As String = String.Empty


    Public Property Id() As Long
        Get
           Id = mId
        End Get
        Friend Set(ByVal value As Long)
            mId = value
        End Set
     End Property

    Public Property KelompokUser() As String
        Get
            KelompokUser = mKelompokUser
        End Get
        Friend Set(ByVal value As String)
            mKelompokUser = value
        End Set
    End Property


    '#Region " Validation Rules "

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function


    Public Overrides Function ToString() As String
        ' Shows the Id as text, so 3 becomes "3", rather than the name.
        Return mId
    End Function
    '    #End Region

    '#End Region

    '#Region "Factory Methods"


    Private Sub New()

    End Sub

    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            Me.mId = .Item("Id")
            ' The reader must expose columns named Id and KelompokUser; GetString gives an empty
            ' string for a NULL name.
            Me.mKelompokUser = .GetString("KelompokUser")
        End With
    End Sub

    '#End Region


End Class
