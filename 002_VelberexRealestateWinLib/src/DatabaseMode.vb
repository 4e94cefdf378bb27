''' <summary>
''' Database back end; VideoList uses SqlClient only for sqlserver, otherwise OleDb.
''' </summary>
Public Enum DatabaseMode As Integer
    access = 1
    sqlserver = 2
End Enum
