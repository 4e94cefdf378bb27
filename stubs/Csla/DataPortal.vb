' Stand-in for the CSLA .NET framework, which no registry here serves. Written from the calls that
' the Lib and the UI make: a local data portal that calls the objects' own DataPortal_XYZ methods,
' the base classes those objects inherit, SmartDate and SafeDataReader.
Imports System.Reflection
Imports System.Transactions

Public Enum TransactionalTypes
    EnterpriseServices
    TransactionScope
    Manual
End Enum

''' <summary>Marks a data portal method that runs inside a transaction.</summary>
<AttributeUsage(AttributeTargets.Method)> _
Public Class TransactionalAttribute
    Inherits Attribute
    Public ReadOnly TransactionType As TransactionalTypes
    Public Sub New(ByVal transactionType As TransactionalTypes)
        Me.TransactionType = transactionType
    End Sub
End Class

''' <summary>Marks a data portal method that always runs on the client; the portal here is local only.</summary>
<AttributeUsage(AttributeTargets.Method)> _
Public Class RunLocalAttribute
    Inherits Attribute
End Class

''' <summary>Thrown by the data portal; BusinessException is the exception the object's own method threw.</summary>
<Serializable()> _
Public Class DataPortalException
    Inherits Exception
    Private mBusinessException As Exception
    Public Sub New(ByVal message As String, ByVal businessException As Exception)
        MyBase.New(message, businessException)
        mBusinessException = businessException
    End Sub
    Public ReadOnly Property BusinessException() As Exception
        Get
            Return mBusinessException
        End Get
    End Property
End Class

Public Class DataPortal
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Shared Function Create(Of T)(ByVal criteria As Object) As T
        Dim obj As T = NewObject(GetType(T))
        Run(obj, "DataPortal_Create", criteria, "Create")
        Dim bo As IBusinessObject = TryCast(obj, IBusinessObject)
        If bo IsNot Nothing Then bo.MarkNew()
        Return obj
    End Function

    Public Shared Function Fetch(Of T)(ByVal criteria As Object) As T
        Dim obj As T = NewObject(GetType(T))
        Run(obj, "DataPortal_Fetch", criteria, "Fetch")
        Dim bo As IBusinessObject = TryCast(obj, IBusinessObject)
        If bo IsNot Nothing Then bo.MarkOld()
        Return obj
    End Function

    ''' <summary>The business type is the class that declares the criteria class.</summary>
    Public Shared Sub Delete(ByVal criteria As Object)
        Run(NewObject(criteria.GetType.DeclaringType), "DataPortal_Delete", criteria, "Delete")
    End Sub

    Public Shared Function Execute(Of T As CommandBase)(ByVal command As T) As T
        Run(command, "DataPortal_Execute", Nothing, "Execute")
        Return command
    End Function

    Public Shared Function Execute(ByVal command As CommandBase) As CommandBase
        Return Execute(Of CommandBase)(command)
    End Function

    Private Shared Function NewObject(ByVal type As Type) As Object
        Return Activator.CreateInstance(type, True)
    End Function

    ''' <summary>
    ''' Calls the method of that name which takes the criteria (or no argument when criteria is
    ''' Nothing), inside a TransactionScope when the method asks for one.
    ''' </summary>
    Friend Shared Sub Run(ByVal obj As Object, ByVal name As String, ByVal criteria As Object, ByVal operation As String)
        Dim method As MethodInfo = FindMethod(obj.GetType, name, criteria)
        If method Is Nothing Then
            Throw New NotSupportedException(String.Format("{0}.{1} is not implemented", obj.GetType.Name, name))
        End If
        Dim args As Object() = If(criteria Is Nothing, New Object() {}, New Object() {criteria})
        Dim attr As TransactionalAttribute = CType(Attribute.GetCustomAttribute(method, GetType(TransactionalAttribute)), TransactionalAttribute)
        Try
            ' Mono's System.Transactions throws once SqlClient has committed or rolled back an
            ' enlisted connection (the work is done, the scope fails), so under Mono the method
            ' runs without an ambient transaction.
            If attr IsNot Nothing AndAlso attr.TransactionType <> TransactionalTypes.Manual AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
                Using scope As New TransactionScope
                    method.Invoke(obj, args)
                    scope.Complete()
                End Using
            Else
                method.Invoke(obj, args)
            End If
        Catch ex As TargetInvocationException
            Throw New DataPortalException("DataPortal." & operation & " failed (" & ex.InnerException.Message & ")", ex.InnerException)
        End Try
    End Sub

    Private Shared Function FindMethod(ByVal type As Type, ByVal name As String, ByVal criteria As Object) As MethodInfo
        Do While type IsNot Nothing
            For Each m As MethodInfo In type.GetMethods(Flags Or BindingFlags.DeclaredOnly)
                If m.Name <> name Then Continue For
                Dim ps As ParameterInfo() = m.GetParameters
                If criteria Is Nothing AndAlso ps.Length = 0 Then Return m
                If criteria IsNot Nothing AndAlso ps.Length = 1 AndAlso ps(0).ParameterType.IsInstanceOfType(criteria) Then Return m
            Next
            type = type.BaseType
        Loop
        Return Nothing
    End Function
End Class

Friend Interface IBusinessObject
    Sub MarkNew()
    Sub MarkOld()
End Interface
