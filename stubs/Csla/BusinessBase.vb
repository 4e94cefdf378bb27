' Part of the CSLA .NET stand-in (see DataPortal.vb): the base classes of the business objects.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()> _
Public MustInherit Class BusinessBase(Of T As BusinessBase(Of T))
    Implements IBusinessObject

    Private mIsNew As Boolean = True
    Private mIsDirty As Boolean = True
    Private mIsDeleted As Boolean
    Private mValidationRules As Validation.ValidationRules

    Protected Sub New()
        AddBusinessRules()
        AddAuthorizationRules()
    End Sub

    Public ReadOnly Property IsNew() As Boolean
        Get
            Return mIsNew
        End Get
    End Property

    Public Overridable ReadOnly Property IsDirty() As Boolean
        Get
            Return mIsDirty
        End Get
    End Property

    Public ReadOnly Property IsDeleted() As Boolean
        Get
            Return mIsDeleted
        End Get
    End Property

    Public Overridable ReadOnly Property IsValid() As Boolean
        Get
            Return ValidationRules.IsValid
        End Get
    End Property

    Protected ReadOnly Property ValidationRules() As Validation.ValidationRules
        Get
            If mValidationRules Is Nothing Then mValidationRules = New Validation.ValidationRules
            Return mValidationRules
        End Get
    End Property

    Protected MustOverride Function GetIdValue() As Object

    Protected Overridable Sub AddBusinessRules()
    End Sub

    Protected Overridable Sub AddAuthorizationRules()
    End Sub

    ''' <summary>No authorization rules are registered anywhere, so every read is allowed.</summary>
    Public Function CanReadProperty(ByVal throwOnFalse As Boolean) As Boolean
        Return True
    End Function

    Public Function CanWriteProperty(ByVal throwOnFalse As Boolean) As Boolean
        ' throwOnFalse is ignored and writes are always allowed here, while CSLA checks the
        ' authorization rules and throws a SecurityException when throwOnFalse is set and access
        ' is denied.
        Return True
    End Function

    Protected Sub PropertyHasChanged()
        ' This stub only sets the dirty flag, so bound controls get no change event. CSLA's
        ' PropertyHasChanged also checks the property's validation rules and raises
        ' PropertyChanged.
        mIsDirty = True
    End Sub

    Public Sub Delete()
        mIsDeleted = True
        mIsDirty = True
    End Sub

    Private Sub MarkNew() Implements IBusinessObject.MarkNew
        mIsNew = True
        mIsDirty = True
        mIsDeleted = False
    End Sub

    Private Sub MarkOld() Implements IBusinessObject.MarkOld
        mIsNew = False
        mIsDirty = False
    End Sub

    Public Function Clone() As T
        Using buffer As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(buffer, Me)
            buffer.Position = 0
            Return CType(formatter.Deserialize(buffer), T)
        End Using
    End Function

    Public Overridable Function Save() As T
        ' No IsValid or IsDirty check comes first, so this stub sends even a clean object to the
        ' data portal. CSLA's Save returns a clean object unchanged and throws for an invalid one.
        If mIsDeleted Then
            If Not mIsNew Then DataPortal.Run(Me, "DataPortal_DeleteSelf", Nothing, "Update")
            MarkNew()
        Else
            DataPortal.Run(Me, If(mIsNew, "DataPortal_Insert", "DataPortal_Update"), Nothing, "Update")
            MarkOld()
        End If
        Return CType(Me, T)
    End Function

    ''' <summary>forceUpdate saves the object as an existing row.</summary>
    Public Function Save(ByVal forceUpdate As Boolean) As T
        If forceUpdate Then mIsNew = False
        Return Save()
    End Function

    Protected Overridable Sub DataPortal_Insert()
        Throw New NotSupportedException("DataPortal_Insert")
    End Sub

    Protected Overridable Sub DataPortal_Update()
        Throw New NotSupportedException("DataPortal_Update")
    End Sub

    Protected Overridable Sub DataPortal_DeleteSelf()
        Throw New NotSupportedException("DataPortal_DeleteSelf")
    End Sub
End Class

''' <summary>A read-only object; two are equal when their GetIdValue values are.</summary>
<Serializable()> _
Public MustInherit Class ReadOnlyBase(Of T As ReadOnlyBase(Of T))
    Protected MustOverride Function GetIdValue() As Object

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return TypeOf obj Is T AndAlso Object.Equals(GetIdValue, CType(obj, T).GetIdValue)
    End Function

    Public Overrides Function GetHashCode() As Integer
        Dim id As Object = GetIdValue()
        Return If(id Is Nothing, 0, id.GetHashCode)
    End Function
End Class

''' <summary>A list the grids bind to; while IsReadOnly is True it refuses changes.</summary>
<Serializable()> _
Public MustInherit Class ReadOnlyListBase(Of T As ReadOnlyListBase(Of T, C), C)
    Inherits BindingList(Of C)

    Private mIsReadOnly As Boolean = True

    Protected Sub New()
        AllowNew = False
        AllowEdit = False
        AllowRemove = False
    End Sub

    Public Property IsReadOnly() As Boolean
        Get
            Return mIsReadOnly
        End Get
        Protected Set(ByVal value As Boolean)
            mIsReadOnly = value
        End Set
    End Property

    Private Sub CheckWritable()
        If mIsReadOnly Then Throw New NotSupportedException("The list is read only")
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C)
        CheckWritable()
        MyBase.InsertItem(index, item)
    End Sub

    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As C)
        CheckWritable()
        MyBase.SetItem(index, item)
    End Sub

    Protected Overrides Sub RemoveItem(ByVal index As Integer)
        CheckWritable()
        MyBase.RemoveItem(index)
    End Sub

    Protected Overrides Sub ClearItems()
        CheckWritable()
        MyBase.ClearItems()
    End Sub
End Class

''' <summary>A command object the data portal runs through its DataPortal_Execute.</summary>
<Serializable()> _
Public MustInherit Class CommandBase
    Protected Overridable Sub DataPortal_Execute()
        Throw New NotSupportedException("DataPortal_Execute")
    End Sub
End Class

Namespace Validation
    ''' <summary>The objects register no rules, so an object is always valid.</summary>
    <Serializable()> _
    Public Class ValidationRules
        Public Sub CheckRules()
        End Sub

        Public ReadOnly Property IsValid() As Boolean
            Get
                Return True
            End Get
        End Property
    End Class
End Namespace
