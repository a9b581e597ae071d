'操舵室窗口的图片的压缩算法
Class cLS
    Dim ms As IO.MemoryStream
    Dim br As IO.BinaryReader
    ''' <summary>
    ''' 256-byte symbol table from bytes 16–271; every literal code in decode is mapped through it.
    ''' </summary>
    Dim dic() As Byte
    ''' <summary>
    ''' Bit reader state kept between getbit calls: bt holds the unread bits of the current byte
    ''' shifted to the top, and bit counts how many remain.
    ''' </summary>
    Dim bit As Integer, bt As Integer
    Friend itemcount As Integer
    Private head() As Byte = {
        &H4C, &H73, &H31, &H32, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20, &H20,
        &H0, &HA1, &HFF, &HA4, &H40, &HA6, &H41, &HA7, &HA5, &HAA, &H43, &HBA, &HA8, &HB3, &HAC, &H4B,
        &HB0, &H49, &HAD, &H48, &HAB, &H4F, &H46, &HBB, &HA3, &HDA, &HB6, &HB9, &HA9, &HB7, &HB4, &HB5,
        &HAE, &HD3, &HAF, &H6F, &HB1, &H6E, &HB8, &H1, &H61, &HF2, &HDC, &HB2, &HBE, &HCC, &HBC, &HFE,
        &HC1, &H4E, &H53, &HC2, &H44, &H4, &H4C, &HEC, &HE2, &HC3, &HBF, &H51, &H5D, &HBD, &H8, &H80,
        &H62, &HFC, &HA2, &HA0, &H4D, &H69, &HC5, &H77, &H75, &H68, &H2, &HC0, &HC4, &H63, &H3, &H60,
        &HCB, &HE8, &HE6, &HFD, &HC6, &H70, &HDD, &H57, &HFA, &H7C, &H6A, &HE0, &H64, &HDB, &HE4, &HD5,
        &H55, &H5F, &HEF, &HD1, &HC7, &H73, &HD6, &H7D, &H47, &HD4, &HD2, &HF8, &HF4, &H5, &H7E, &H6C,
        &H58, &HE7, &H30, &H72, &HEE, &H6B, &H9, &HD9, &H52, &HEA, &HC9, &HCE, &HF1, &HDE, &HF6, &HD0,
        &H7, &HF3, &HCF, &HA, &H50, &HED, &H71, &H7A, &HC8, &H79, &H7B, &HDF, &H42, &H76, &H65, &HB,
        &HD8, &HEB, &H59, &H4A, &HF7, &H5E, &HF9, &HE1, &HCD, &H5C, &H56, &HD7, &HFB, &H67, &HE5, &H10,
        &H20, &H5B, &H54, &HE9, &HF0, &H5A, &HC, &H45, &HCA, &H78, &H74, &HE3, &H21, &HF5, &H16, &H32,
        &H13, &H66, &H1E, &H18, &H14, &H2A, &H12, &HE, &H2C, &H1D, &H81, &H1A, &H17, &H6D, &H2E, &H19,
        &H1C, &HF, &H6, &HD, &H22, &H2B, &H26, &H11, &H2D, &H94, &H82, &H3C, &H15, &H3E, &H84, &H28,
        &H29, &H34, &H3F, &H93, &H36, &H35, &H91, &H3A, &H86, &H3B, &H92, &H9B, &H88, &H38, &H96, &H24,
        &H97, &H8D, &H8C, &H87, &H1B, &H3D, &H23, &H85, &H9C, &H2F, &H9E, &H83, &H25, &H99, &H95, &H98,
        &H8A, &H8E, &H33, &H89, &H90, &H31, &H27, &H9A, &H37, &H7F, &H1F, &H8B, &H9D, &H39, &H9F, &H8F
    }
    Sub New(Optional ByVal path As String = "")
        ' With no path the built-in 272-byte header is used; it holds no entries, so itemcount
        ' stays 0.
        If path = "" Then
            ms = New IO.MemoryStream(head)
        Else
            ms = New IO.MemoryStream(IO.File.ReadAllBytes(path))
        End If
        br = New IO.BinaryReader(ms)
        ms.Position = 16
        dic = br.ReadBytes(256)
        itemcount = 0
        ' Entries are 12 bytes each from offset 272, and counting stops at the first entry whose
        ' first 4 bytes are zero, so the table must end with one.
        If ms.Length > 272 Then
            While br.ReadInt32 <> 0
                itemcount += 1 : ms.Position += 8
            End While
        End If
    End Sub

    Public Function itemexist(ByVal n As Integer) As Boolean
        Return n < itemcount
    End Function

    ''' <summary>
    ''' 返回编码的长度
    ''' </summary>
    Function length(ByVal n As Integer) As UInt32
        ' The value is returned as stored, big-endian, and item swaps it; a missing entry gives 0.
        If itemexist(n) Then
            Dim s As UInt32
            ms.Position = 272 + n * &HC
            s = br.ReadUInt32()
            Return s
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 返回原长度
    ''' </summary>
    Function decodelength(ByVal n As Integer) As UInt32
        If itemexist(n) Then
            Dim l As UInt32
            ms.Position = 276 + n * &HC
            l = br.ReadUInt32()
            Return l
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 返回偏移
    ''' </summary>
    Function offset(ByVal n As Integer) As UInt32
        If itemexist(n) Then
            Dim o As UInt32
            ms.Position = 280 + n * &HC
            o = br.ReadUInt32()
            Return o
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 返回解码好的n图片
    ''' </summary>
    Function item(n As Integer, Optional ByVal code As Boolean = True) As Byte()
        If itemexist(n) Then
            Dim l, dl, os As UInt32
            l = BigToLittle(length(n))
            dl = BigToLittle(decodelength(n))
            os = BigToLittle(offset(n))
            ms.Position = os
            ' Equal stored and decoded lengths mean the data is kept uncompressed and copied raw;
            ' code = False also returns the raw bytes.
            If code AndAlso l <> dl Then
                item = decode(dl)
            Else
                item = br.ReadBytes(l)
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' 解码指定长度图片(1到l)
    ''' </summary>
    ''' <param name="l">解码长度</param>
    Function decode(ByVal l As Integer) As Byte()
        ' Clearing bit makes getbit start on a fresh byte at the current stream position, which
        ' item has set to the entry offset.
        bit = 0
        Dim ret(l - 1) As Byte
        Dim c, k, dst As Integer
        dst = 0
        Do
            c = getcode()
            ' Codes below 256 are literals; larger ones are a back-reference with distance code -
            ' 256, followed by a second code holding length - 3.
            If c < &H100 Then
                ret(dst) = dic(c)
                dst += 1 : l -= 1
            Else
                c -= &H100
                k = getcode()
                k += 3
                For i = 1 To k
                    ' Bytes are copied one at a time, so a copy may overlap its own output:
                    ' distance 1 with length 5 repeats the last byte five times.
                    ret(dst) = ret(Math.Max(dst - c, 0))
                    dst += 1
                    ' Stops once the buffer is full, even mid-copy, so a copy running past the
                    ' requested length is cut short.
                    If dst > ret.GetUpperBound(0) Then Return ret
                Next
                l -= k
            End If
        Loop Until l = 0
        Return ret
    End Function

    Function getcode() As Integer
        Dim code, one, len As Integer
        len = 0
        ' A run of 1 bits ended by a 0 sets the code's high part and how many bits follow: "0"
        ' plus 1 bit gives 0–1, "10" plus 2 bits gives 2–5, "110" plus 3 bits gives 6–13.
        Do
            one = getbit(1)
            code *= 2 : code += one : len += 1
        Loop Until one = 0
        one = getbit(len)
        code += one
        Return code
    End Function

    ''' <summary>
    ''' Reads l bits most-significant first, crossing byte boundaries; l must be at least 1, which
    ''' getcode always passes.
    ''' </summary>
    Function getbit(ByVal l As Integer) As Integer
        Dim one As Integer
        Do
            If bit = 0 Then
                bt = br.ReadByte
                bit = 8
            End If
            bit -= 1
            one *= 2
            If bt > 127 Then one += 1 : bt -= 128
            bt *= 2
            l -= 1
        Loop Until l = 0
        Return one
    End Function

    ''' <summary>
    ''' 大端转小端
    ''' </summary>
    Shared Function BigToLittle(ByVal big As UInt32) As UInt32
        ' Swaps the four bytes; the parts never overlap, so + acts as Or, and &H00000110 becomes
        ' &H10010000.
        Return (big >> &H18) + ((big And &HFF0000) >> 8) + ((big And &HFF00) << 8) + (big << &H18)
    End Function

End Class
