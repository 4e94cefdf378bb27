' Read-only snapshot of one MST_TBL_Video row. The Friend constructor builds it from the current
' record of a SafeDataReader. Code outside the assembly can read the values but not set them. The
' Id serves as both its identity and its display text.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Csla
Imports Csla.Data
<Serializable()> _
Public Class VideoInfo
    Inherits ReadOnlyBase(Of VideoInfo)


#Region " Business Methods "
	Private mId As Integer = - 1
	Private mNama As String = String.Empty
	Private  mPath As String =String.Empty
	Private  mIdProperti As Integer = -1

	''' <summary>
	''' The setters are Friend, so only code in this assembly can change a loaded value.
	''' </summary>
	Public Property Id() As Integer
		Get
			Return mId
		End Get
		Friend Set(value as Integer )
			 mId = value
		End Set
	End Property


 
 

	
		
	Public Property Nama() As String
		Get
			Return mNama
		End Get
		Friend Set(value as String )
			 mNama = value
		End Set
	End Property

	
		
	Public Property Path() As String
		Get
			Return mPath
		End Get
		Friend Set(value as String )
			 mPath = value
		End Set
	End Property

	
		
	Public Property IdProperti() As Integer
		Get
			Return mIdProperti
		End Get
		Friend Set(value as Integer )
			 mIdProperti = value
		End Set
	End Property

	

	''' <summary>
	''' Override this method to allow retrieval of an ID value.
	''' </summary>
	''' <returns></returns>
	Protected Overrides Function GetIdValue() As Object
		Return mId
	End Function

	Public Overrides Function ToString() As String
		' Displays the Id as text; for example, Id 12 shows as 12 in a list control.
		Return mId.ToString()
	End Function
#End Region

#Region " Factory Methods "

	  Private Sub New()
		' require use of factory method 
	End Sub

	''' <summary>
	''' Reads the reader's current row without advancing it, so the caller must already have called
	''' Read. The Id, Nama, Path and IdProperti columns must be present.
	''' </summary>
	Friend Sub New(ByVal dr As SafeDataReader)
    	With dr
			mId = .Item("Id")
            mNama = .GetString("Nama")
            mPath = .GetString("Path")
            mIdProperti = .Item("IdProperti")
        End With
	End Sub
#End Region

End Class
