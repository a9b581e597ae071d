''' <summary>
''' Reads and writes little-endian values at file offsets in myModule.exe, the copy of the exe in
''' memory. The file on disk changes only when it is saved.
''' </summary>
Friend Module mBinary
    Private Function Read(ByVal addr As Integer, ByVal l As Integer) As Byte()
        Dim b(l - 1) As Byte
        exe.Position = addr
        exe.Read(b, 0, l)
        Return b
    End Function
    ''' <summary>
    ''' src 1 reads Name.dk4 (myModule.npc) instead of the exe.
    ''' </summary>
    Public Function ReadByte(ByVal addr As Integer, Optional ByVal src As Integer = 0) As Byte
        Dim ms As IO.MemoryStream = If(src = 1, npc, exe)
        ms.Position = addr
        Return ms.ReadByte
    End Function
    Public Function ReadSByte(ByVal addr As Integer) As SByte
        Dim b As Integer = ReadByte(addr)
        Return CSByte(If(b > 127, b - 256, b))
    End Function
    Public Function ReadInt(ByVal addr As Integer) As Integer
        Return BitConverter.ToInt32(Read(addr, 4), 0)
    End Function
    Public Function ReadUShort(ByVal addr As Integer) As UShort
        Return BitConverter.ToUInt16(Read(addr, 2), 0)
    End Function
    Public Sub WriteByte(ByVal addr As Integer, ByVal value As Byte)
        WriteByteArray(addr, {value})
    End Sub
    Public Sub WriteSByte(ByVal addr As Integer, ByVal value As SByte)
        WriteByteArray(addr, {CByte(value And &HFF)})
    End Sub
    Public Sub WriteInt(ByVal addr As Integer, ByVal value As Integer)
        WriteByteArray(addr, BitConverter.GetBytes(value))
    End Sub
    Public Sub WriteUShort(ByVal addr As Integer, ByVal value As UShort)
        WriteByteArray(addr, BitConverter.GetBytes(value))
    End Sub
    Public Sub WriteByteArray(ByVal addr As Integer, ByVal b() As Byte)
        exe.Position = addr
        exe.Write(b, 0, b.Length)
    End Sub
End Module
