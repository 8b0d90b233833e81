' Reports on the host by checking whether the uppercased full name of the assembly defining
' Integer ends with a fixed suffix; each method tests its own suffix, so at most one returns True
' and both may return False.
Imports System.Reflection

Namespace eazymoneyDataSetUtil
Public Class DesignerUtil
    Public Shared Function IsDesignTime() As Boolean
        Dim mscorlibAsm As [Assembly] = GetType(Integer).Assembly
        If mscorlibAsm IsNot Nothing Then
            ' ToUpper makes the match case-insensitive; any other ending falls through to False.
            If mscorlibAsm.FullName.ToUpper.EndsWith("B77A5C561934E089") Then
                Return True
            End If
        End If
        Return False
    End Function

    Public Shared Function IsRunTime() As Boolean
        Dim mscorlibAsm As [Assembly] = GetType(Integer).Assembly
        If mscorlibAsm IsNot Nothing Then
            If mscorlibAsm.FullName.ToUpper.EndsWith("969DB8053D3322AC") Then
                Return True
            End If
        End If
        Return False
    End Function
End Class
End Namespace
