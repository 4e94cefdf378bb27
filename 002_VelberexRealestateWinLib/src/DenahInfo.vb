' Read-only snapshot of one MST_TBL_Denah row, filled straight from a data reader by DenahList's
' fetch. Its setters are Friend, so only code in the same assembly can change the values after
' loading.
Imports Csla
Imports Csla.Data

<Serializable()> Public Class DenahInfo
    Inherits ReadOnlyBase(Of DenahInfo)

#Region " Business Methods "

#Region "Member Vars"

    Private mId As Integer = -1
    Private mNama As String = String.Empty
    Private mPath As String = String.Empty
    Private mIdProperti As Integer = -1

#End Region

#Region "Properties"

    Public Property Id() As Integer
        Get
            Return mId
        End Get
        Friend Set(ByVal Value As Integer)
            mId = Value
        End Set
    End Property

    ' Begin Public RO
    Public Property Nama() As String
        Get
            Return mNama
        End Get
        Friend Set(ByVal Value As String)
            mNama = Value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return mPath
        End Get
        Friend Set(ByVal Value As String)
            mPath = Value
        End Set
    End Property

    Public Property IdProperti() As Integer
        Get
            Return mIdProperti
        End Get
        Friend Set(ByVal Value As Integer)
            mIdProperti = Value
        End Set
    End Property

#End Region

#Region "BO Overrides"

    Protected Overrides Function GetIdValue() As Object
        Return mId
    End Function

    ' Begin ToString
    Public Overrides Function ToString() As String
        ' Returns the Integer Id converted to text, so Id 7 shows as "7".
        Return mId
    End Function
    ' End ToString
#End Region

#End Region

#Region " Data Access & Factory Methods "

#Region "Constructors"

    Private Sub New()
        ' require use of criteria object
    End Sub

    ''' <summary>
    ''' Reads the reader's current row, so the caller must already have called Read. GetString gives
    ''' empty text for a null Nama or Path.
    ''' </summary>
    Friend Sub New(ByVal dr As SafeDataReader)
        With dr
            Me.mId = .Item("Id")
            Me.mNama = .GetString("Nama")
            Me.mPath = .GetString("Path")
            Me.mIdProperti = .Item("IdProperti")

        End With
    End Sub

#End Region

#End Region

End Class
