' Read-only snapshot of one MST_TBL_Tipe row, built by TipeList from the current row of a
' SafeDataReader; the Id and Tipe setters are Friend, so only code in this assembly can change
' them.
#Region " Imports "
Imports Csla
Imports Csla.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
#End Region

<Serializable()> _
Public Class TipeInfo
    Inherits ReadOnlyBase(Of TipeInfo)

#Region " Business Methods "

    Private mId As Long = -1
    Private mTipe As String = String.Empty
    Public Property Id() As Long
      Get
         Return mId
      End Get
      Friend Set(ByVal value As Long)
            mId = value
      End Set
   End Property

    Public Property Tipe() As String
      Get
         Return mTipe
      End Get
      Friend Set(ByVal value As String)
            mTipe = value
      End Set
   End Property

   Protected Overrides Function GetIdValue() As Object
      Return mId
   End Function

   ''' <summary>
   ''' Shows the Id, not the name, as text; the Long converts to String implicitly.
   ''' </summary>
   Public Overrides Function ToString() As String
      Return mId
   End Function


#End Region

   
  
    Private Sub New()
        ' Prevent direct creation
    End Sub
    Friend Sub New(ByVal dr As SafeDataReader)

        With dr
            mId = !Id
            mTipe = .GetString("Tipe")
         
        End With
    End Sub


End Class
