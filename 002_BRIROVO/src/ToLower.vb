' Registers TOLOWER as a one-argument scalar SQLite function returning its argument's text
' lowercased.
Imports System.Data.SQLite


<SQLiteFunction(Name:="TOLOWER", Arguments:=1, FuncType:=FunctionType.Scalar)> _
Public Class ToLower : Inherits SQLiteFunction

  Public Overrides Function Invoke(ByVal args() As Object) As Object
    Return args(0).ToString().ToLower()
  End Function

End Class
