' Splits a semicolon-separated string into the integer fields Merah, Hijau and Biru, each of which
' stays 0 unless a part supplies it.
Imports System
Public Class Warna
    Public Merah As Integer = 0
    Public Hijau As Integer = 0
    Public Biru As Integer = 0

    Public Sub New(ByVal RGB As String)
        Dim delimiters() As Char
        Dim delimiter As String = ";"
        delimiters = delimiter.ToCharArray()
        Dim i As Integer
        Dim parts() As String = Nothing
        parts = RGB.Split(delimiters)
        For i = 0 To parts.Length - 1
            ' Empty parts are skipped, so ";20;30" leaves Merah at 0. A non-numeric part makes
            ' CInt throw.
            If parts(i) <> "" Then
                If i = 0 Then
                    Merah = CInt(parts(i))
                ElseIf i = 1 Then
                    Hijau = CInt(parts(i))
                Else
                    ' Every index past 1 lands here, so for "10;20;30;40" Biru ends as 40.
                    Biru = CInt(parts(i))
                End If
            End If
        Next
    End Sub
End Class
