''' <summary>
''' Loads a packed archive into memory, from a file or, when no path is given, from the built-in
''' header. The archive holds a 256-byte substitution dictionary at offset 16, then a table of
''' 12-byte big-endian entries (stored length, unpacked length, data offset) from offset 272. item
''' looks an entry up and, when the stored size is smaller than the unpacked one, expands it with
''' the nested bit-level decoder. That decoder maps literal codes through the dictionary and copies
''' back-references. Every reader moves the one shared stream position.
''' </summary>
Class cLs
  Private path As String, ms As IO.MemoryStream, r As IO.BinaryReader, dic() As Byte
  Friend itemcount As Integer

  ''' <summary>
  ''' Built-in contents: sixteen header bytes followed by the dictionary read at offset 16. At this
  ''' length no entry table follows, so itemcount stays 0.
  ''' </summary>
  Private head() As Byte = {76, 115, 49, 50, 32, 32, 32, 32, 32, 32, 32, 32, 32, 32, 32, 32, _
                            0, 161, 255, 164, 64, 166, 65, 167, 165, 170, 67, 186, 168, 179, 172, _
                            75, 176, 73, 173, 72, 171, 79, 70, 187, 163, 218, 182, 185, 169, 183, _
                            180, 181, 174, 211, 175, 111, 177, 110, 184, 1, 97, 242, 220, 178, 190, _
                            204, 188, 254, 193, 78, 83, 194, 68, 4, 76, 236, 226, 195, 191, 81, _
                            93, 189, 8, 128, 98, 252, 162, 160, 77, 105, 197, 119, 117, 104, 2, _
                            192, 196, 99, 3, 96, 203, 232, 230, 253, 198, 112, 221, 87, 250, 124, _
                            106, 224, 100, 219, 228, 213, 85, 95, 239, 209, 199, 115, 214, 125, 71, _
                            212, 210, 248, 244, 5, 126, 108, 88, 231, 48, 114, 238, 107, 9, 217, _
                            82, 234, 201, 206, 241, 222, 246, 208, 7, 243, 207, 10, 80, 237, 113, _
                            122, 200, 121, 123, 223, 66, 118, 101, 11, 216, 235, 89, 74, 247, 94, _
                            249, 225, 205, 92, 86, 215, 251, 103, 229, 16, 32, 91, 84, 233, 240, _
                            90, 12, 69, 202, 120, 116, 227, 33, 245, 22, 50, 19, 102, 30, 24, _
                            20, 42, 18, 14, 44, 29, 129, 26, 23, 109, 46, 25, 28, 15, 6, _
                            13, 34, 43, 38, 17, 45, 148, 130, 60, 21, 62, 132, 40, 41, 52, _
                            63, 147, 54, 53, 145, 58, 134, 59, 146, 155, 136, 56, 150, 36, 151, _
                            141, 140, 135, 27, 61, 35, 133, 156, 47, 158, 131, 37, 153, 149, 152, _
                            138, 142, 51, 137, 144, 49, 39, 154, 55, 127, 31, 139, 157, 57, 159, _
                            143}
  Public Sub New(Optional ByVal path As String = "")
    Me.path = path
    If path = "" Then ms = New IO.MemoryStream(head) Else ms = New IO.MemoryStream(IO.File.ReadAllBytes(path))
    r = New IO.BinaryReader(ms)
    ms.Position = &H10 : dic = r.ReadBytes(256)
    ' The first entry's data offset (bytes 280 to 283, big-endian) marks where the table ends, and
    ' the count is derived from it. An offset of 296 gives (296 - 276) \ 12 = 1 item. Streams of
    ' 272 bytes or less report no items.
    itemcount = 0 : If ms.Length > 272 Then ms.Position = 280 : Dim lngth As Integer = (CInt(r.ReadByte) << 24) + (CInt(r.ReadByte) << 16) + (CInt(r.ReadByte) << 8) + r.ReadByte : itemcount = (lngth - 276) \ 12
  End Sub
  Public Sub dispose()
    ms.Close()
    Finalize()
  End Sub
  ''' <summary>
  ''' Entry i's fields sit at 272 + 12i (stored length), +4 (unpacked length) and +8 (data offset).
  ''' Indexes outside 0 to itemcount - 1 return -1 without moving the stream.
  ''' </summary>
  Public Function srclen(ByVal i As Integer) As Integer
    Select Case i
      Case 0 To itemcount - 1
        ' Big-endian: the bytes 00 00 01 28 give 296.
        ms.Position = 272 + 12 * i : Return (CInt(r.ReadByte) << 24) + (CInt(r.ReadByte) << 16) + (CInt(r.ReadByte) << 8) + r.ReadByte
      Case Else : Return -1
    End Select
  End Function
  Public Function dstlen(ByVal i As Integer) As Integer
    Select Case i
      Case 0 To itemcount - 1
        ms.Position = 276 + 12 * i : Return (CInt(r.ReadByte) << 24) + (CInt(r.ReadByte) << 16) + (CInt(r.ReadByte) << 8) + r.ReadByte
      Case Else : Return -1
    End Select
  End Function
  Public Function offset(ByVal i As Integer) As Integer
    Select Case i
      Case 0 To itemcount - 1
        ms.Position = 280 + 12 * i : Return (CInt(r.ReadByte) << 24) + (CInt(r.ReadByte) << 16) + (CInt(r.ReadByte) << 8) + r.ReadByte
      Case Else : Return -1
    End Select
  End Function
  ''' <summary>
  ''' Returns the stored bytes unchanged when decode is False or the entry is not smaller than its
  ''' unpacked size. Otherwise it expands them to exactly dstlen bytes. Out-of-range indexes give
  ''' Nothing.
  ''' </summary>
  Public Function item(ByVal i As Integer, Optional ByVal decode As Boolean = True) As Byte()
    Select Case i
      Case 0 To itemcount - 1
        ' Each of these lookups moves the shared position, so the seek to the offset must come
        ' after them and right before ReadBytes.
        Dim s As Integer = srclen(i), d As Integer = dstlen(i)
        ms.Position = offset(i)
        Dim b() As Byte = r.ReadBytes(s)
        If decode AndAlso s < d Then
          Dim dec As New cLSdecoding(b, dic, d)
          Dim arr() As Byte = dec.decoding
          Return arr
        Else
          Return b
        End If
      Case Else : Return Nothing
    End Select
  End Function
  ''' <summary>
  ''' Bit-string form of the same code scheme, working on any buffer. It stops quietly when the
  ''' input runs out mid-code and returns whatever was written so far.
  ''' </summary>
  Public Function decoding(ByVal src() As Byte) As Byte()
    Dim r As New IO.MemoryStream(src), w As New IO.MemoryStream
    Dim bt As Integer = 0, ss As String = ""
    Do
      Do While ss.Contains("0") = False
        bt = r.ReadByte : If bt = -1 Then Exit Do Else ss &= Convert.ToString(bt, 2).PadLeft(8, "0"c)
      Loop
      If bt = -1 Then Exit Do
      ' A code is a run of 1s ended by a 0 (n bits, read as the number i), followed by n more bits
      ' j, and its value is i + j. The bits 10 then 11 give n = 2, i = 2, j = 3, t = 5.
      Dim n As Integer = ss.IndexOf("0")
      n += 1
      Dim i As Integer = Convert.ToInt32(Strings.Left(ss, n), 2) : ss = ss.Substring(n)
      Do While ss.Length < n
        bt = r.ReadByte
        If bt = -1 Then Exit Do Else ss &= Convert.ToString(bt, 2).PadLeft(8, "0"c)
      Loop
      If bt = -1 Then Exit Do
      Dim j As Integer = Convert.ToInt32(Strings.Left(ss, n), 2) : ss = ss.Substring(n)
      Dim t As Integer = i + j
      Select Case t
        ' Values below 256 are dictionary lookups, 256 writes nothing, and larger values are
        ' back-references of distance t - 256.
        Case 0 To 255 : w.WriteByte(dic(t))
        Case 256 ' do nothing
        Case Is > 256
          Dim c As Integer = t - 256
          ' Steps back c bytes to copy them; Read then moves the position forward to the end
          ' again, so later writes append.
          w.Position -= c
          Dim b(0 To c - 1) As Byte : w.Read(b, 0, c)
          Do While ss.Contains("0") = False
            bt = r.ReadByte : If bt = -1 Then Exit Do Else ss &= Convert.ToString(bt, 2).PadLeft(8, "0"c)
          Loop
          If bt = -1 Then Exit Do
          n = ss.IndexOf("0")
          n += 1
          i = Convert.ToInt32(Strings.Left(ss, n), 2) : ss = ss.Substring(n)
          Do While ss.Length < n
            bt = r.ReadByte
            If bt = -1 Then Exit Do Else ss &= Convert.ToString(bt, 2).PadLeft(8, "0"c)
          Loop
          If bt = -1 Then Exit Do
          j = Convert.ToInt32(Strings.Left(ss, n), 2) : ss = ss.Substring(n)
          t = i + j
          ' The second code is a length: t + 3 bytes are written by cycling through the c copied
          ' bytes. A distance of 2 with length code 1 repeats those two bytes as four bytes.
          For n = 0 To t + 2
            w.WriteByte(b(n Mod c))
          Next
      End Select
    Loop
    Dim d() As Byte = w.ToArray
    Return d
  End Function
  ''' <summary>
  ''' Expands one item into a buffer of known size, reading the stored bytes most significant bit
  ''' first.
  ''' </summary>
  Public Class cLSdecoding
    Private r As IO.BinaryReader, dic() As Byte, l As Integer, bit As Integer, bt As Integer
    Public Sub New(ByVal b() As Byte, ByVal dic() As Byte, ByVal l As Integer)
      r = New IO.BinaryReader(New IO.MemoryStream(b))
      Me.dic = dic
      Me.l = l
    End Sub
    ''' <summary>
    ''' Codes below 256 go through the dictionary. A code of 256 + x copies getcode() + 3 bytes from
    ''' x positions back, one byte at a time, so a copy may overlap what it is writing (x = 1
    ''' repeats the last byte). The method returns as soon as the buffer is full.
    ''' </summary>
    Public Function decoding() As Byte()
      bit = 0
      Dim d(0 To l - 1) As Byte
      Dim i As Integer = 0
      Dim x As Integer = 0
      Dim y As Integer = 0
      Do
        x = getcode()
        If x < 256 Then
          d(i) = dic(x) : i += 1 : l -= 1
        Else
          x -= 256
          y = getcode() + 3
          For n As Integer = 1 To y
            ' A distance larger than the bytes produced so far is clamped to read from the start
            ' of the buffer.
            d(i) = d(Math.Max(i - x, 0))
            i += 1
            If i > UBound(d) Then Return d
          Next
          l -= y
        End If
      Loop While l > 0

      Return d
    End Function
    ''' <summary>
    ''' Reads the 1s and the closing 0 as a binary number while counting them in z, then adds z more
    ''' bits. The bits 110 then 101 give 6 + 5 = 11.
    ''' </summary>
    Public Function getcode() As Integer
      Dim n As Integer = 0, t As Integer, z As Integer
      Do
        t = getbit(1)
        n *= 2
        n += t
        z += 1
      Loop While t <> 0

      t = getbit(z)
      n += t
      Return n
    End Function
    ''' <summary>
    ''' Returns the next l bits as an integer, most significant first. bit and bt persist between
    ''' calls, so a code may span byte boundaries, and a new byte is fetched only when the current
    ''' one is used up.
    ''' </summary>
    Public Function getbit(ByVal l As Integer) As Integer
      Dim x As Integer ' result
      Do
        If bit = 0 Then bt = r.ReadByte : bit = 8
        bit -= 1
        x *= 2 'lsh
        If bt > 127 Then x += 1 : bt -= 128
        bt *= 2 'lsh
        l -= 1
      Loop While l <> 0
      Return x
    End Function
  End Class
End Class
