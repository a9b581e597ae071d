' Reads an archive into memory, with the item count at byte 4 and 32-bit start offsets from byte
' 8, each item ending where the next starts; all lookups share one stream position.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices

Class cILNK

    Private ms As MemoryStream
    Private br As BinaryReader
    Friend itemcount As Integer

    Public Sub New(ByVal path As String)
        ms = New MemoryStream(System.IO.File.ReadAllBytes(path))
        br = New BinaryReader(ms)

        ms.Position = 4
        itemcount = br.ReadInt32
    End Sub

    Public Function itemexist(ByVal n As Integer) As Boolean
        Return n < itemcount
    End Function

    Public Function offset(ByVal n As Integer) As Integer
        If itemexist(n) Then
            ms.Position = 8 + n * 4
            Return br.ReadInt32
        End If
    End Function

    Public Function length(ByVal n As Integer) As Integer
        If itemexist(n) Then
            ms.Position = 12 + n * 4
            ' For n = 2 the end is read at byte 20 and the start at byte 16, so the table needs
            ' itemcount + 1 entries.
            Return br.ReadInt32 - offset(n)
        End If
    End Function

    Public Function item(ByVal n As Integer) As Byte()
        If itemexist(n) Then
            Dim o As Integer = offset(n)
            Dim l As Integer = length(n)

            ms.Position = o
            Return br.ReadBytes(l)
        End If
        Return Nothing
    End Function

End Class
