' Provides a global ClsDB instance and small string and number helpers. The string helpers return
' the input unchanged when it is empty or too short, and the number helpers throw when parsing
' fails.
Option Explicit On
Option Strict On

Public Module ModPublic
    Public DB As New evnoRia.ClsDB

    ''' <summary>
    ''' Unlike ClsDB.BP, returns a new ClsPublic on every access.
    ''' </summary>
    Public ReadOnly Property BP As ClsPublic
        Get
            Return New ClsPublic
        End Get
    End Property

    Public Function Left(ByVal mStr As String, ByVal Len As Int32) As String
        If String.IsNullOrEmpty(mStr) Then Return mStr
        ' For example, Left("abc", 5) returns "abc", while Left("abcdef", 2) returns "ab".
        If mStr.Length <= Len Then Return mStr
        Return mStr.Substring(0, Len)
    End Function
    Public Function Right(ByVal mStr As String, ByVal Len As Int32) As String
        If String.IsNullOrEmpty(mStr) Then Return mStr
        If mStr.Length <= Len Then Return mStr
        Return mStr.Substring(mStr.Length - Len)
    End Function
    Public Function ToInteger(ByVal mStr As String) As Int32
        Dim nResult As Int32 = 0
        ' Parses with current-culture rules, so "12" gives 12, while "x" raises an exception that
        ' quotes the value.
        If Int32.TryParse(mStr, nResult) = False Then Throw New Exception("值'" & mStr & "'无法转换为数字")
        Return nResult
    End Function
    Public Function ToDecimal(ByVal mStr As String) As Decimal
        Dim nResult As Decimal = 0D
        If Decimal.TryParse(mStr, nResult) = False Then Throw New Exception("值'" & mStr & "'无法转换为数字")
        Return nResult
    End Function

End Module
