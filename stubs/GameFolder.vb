''' <summary>
''' A stand-in for the game's files, which can't be had here. It writes a DK4MOD folder holding
''' what the editor reads, at the offsets and in the layouts that src/'s classes read: the exe
''' (zeros elsewhere), Name.dk4, the LS archives StlShip.dk4, Gun.dk4 and DeckScrn.dk4, and the ILNK
''' file DeckShip.dk4. Values differ from record to record and pictures are plain blocks of colour.
''' Usage: GameFolder.exe FOLDER
''' </summary>
Public Module GameFolder
    Private big5 As Text.Encoding = Text.Encoding.GetEncoding(950)
    Private exe() As Byte
    Private 文字 As Integer  '下一个字符串的位置
    Private Const 数据 As Integer = &H401A00  'data pointers are file offset + &H401A00
    Private Const 代码 As Integer = &H400A00  'code pointers are file offset + &H400A00

    Sub Main(ByVal args() As String)
        Dim folder As String = If(args.Length > 0, args(0), "DK4MOD")
        Write(folder)
        Console.WriteLine("Wrote " & Path.Combine(Path.GetFullPath(folder), "DK4MOD.exe"))
    End Sub

    ''' <summary>
    ''' Writes the stand-in game folder and returns the path of its exe.
    ''' </summary>
    Public Function Write(ByVal folder As String) As String
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(Path.Combine(folder, "DK4MOD.exe"), 可执行文件())
        File.WriteAllBytes(Path.Combine(folder, "Name.dk4"), 海员名文件())
        Dim items As New List(Of Byte())
        For i As Integer = 0 To 38
            items.Add(Pb(48, 48, i))
        Next
        File.WriteAllBytes(Path.Combine(folder, "StlShip.dk4"), LS(items))
        items.Clear()
        For i As Integer = 0 To 5
            items.Add(Pb(32, 32, 50 + i))
        Next
        File.WriteAllBytes(Path.Combine(folder, "Gun.dk4"), LS(items))
        items.Clear()
        For i As Integer = 0 To 32
            items.Add(Bmp(32, 32, 100 + i))
        Next
        File.WriteAllBytes(Path.Combine(folder, "DeckScrn.dk4"), LS(items))
        items.Clear()
        For i As Integer = 0 To 8
            items.Add(Bmp(640, 480, 200 + i))
        Next
        File.WriteAllBytes(Path.Combine(folder, "DeckShip.dk4"), ILNK(items))
        Return Path.Combine(folder, "DK4MOD.exe")
    End Function

#Region "exe"
    Private Sub PutInt(ByVal a As Integer, ByVal v As Integer)
        BitConverter.GetBytes(v).CopyTo(exe, a)
    End Sub
    Private Sub PutHex(ByVal a As Integer, ByVal hex As String)
        For Each t As String In hex.Split(" "c)
            exe(a) = Convert.ToByte(t, 16) : a += 1
        Next
    End Sub
    ''' <summary>
    ''' Puts the text in the string area in a 24-byte slot and writes its pointer at a.
    ''' </summary>
    Private Sub PutText(ByVal a As Integer, ByVal s As String)
        big5.GetBytes(s).CopyTo(exe, 文字)
        PutInt(a, 文字 + 数据)
        文字 += 24
    End Sub
    ''' <summary>
    ''' "mov eax, v : ret" at a, the stub that the game's tables point at.
    ''' </summary>
    Private Sub PutMov(ByVal a As Integer, ByVal v As Integer)
        exe(a) = &HB8 : PutInt(a + 1, v) : exe(a + 5) = &HC3
    End Sub

    Private Function 可执行文件() As Byte()
        ReDim exe(&H180000 - 1)
        文字 = &H178000
        Dim 海域() As String = {"北海", "地中海", "非洲", "印度洋", "東南亞", "東亞", "新大陸", "加勒比海"}
        For i As Integer = 0 To 7
            PutText(&H141BE8 + 52 * i, 海域(i))
        Next
        Dim 船型() As String = {"小帆船", "輕帆船", "卡拉維爾", "克拉克", "蓋倫", "快速帆船", "巡航艦", "戰列艦", "商船", "運輸船", "槳帆船", "單桅船", "雙桅船"}
        For i As Integer = 0 To 38
            Dim a As Integer = &H148CF8 + 56 * i
            PutText(a, 船型(i Mod 13) & If(i < 13, "", CStr(i \ 13 + 1)))
            exe(a + 4) = CByte(Math.Min(3, i \ 10))  '规格
            BitConverter.GetBytes(CUShort(60 + (i * 37) Mod 200)).CopyTo(exe, a + 6)  '耐久
            PutInt(a + 8, 1000 + (i * 173) Mod 2000)  '成本
            BitConverter.GetBytes(CUShort((i * 7) Mod 90)).CopyTo(exe, a + 50)  '发展要求/10
            exe(a + 52) = CByte((i * 45 + 3) Mod 128)  '产地
        Next
        ' 自定义内景图 off: its 51-byte code at &H3467C, whose "mov eax, n" stubs the 默认内景图
        ' table at 214776 points at for hulls 20 to 33.
        PutHex(&H3467C, "83 C0 EC 83 F8 0D 77 69 FF 24 85 F8 50 43 00 B8 03 00 00 00 5E C3 B8 04 00 00 00 5E C3 B8 05 00 00 00 5E C3 B8 06 00 00 00 5E C3 B8 07 00 00 00 5E C3 B8")
        PutHex(&H346AF, "08 00 00 00 5E C3")
        For t As Integer = 0 To 13
            PutInt(214776 + 4 * t, &H3468B + 7 * (t Mod 6) + 代码)
        Next
        Dim 舰名() As String = {"海鷹", "黑珍珠", "聖瑪利亞", "飛龍", "白鯨", "紅獅", "金鹿", "勝利", "幸運", "無畏", "雷霆"}
        For s As Integer = 0 To 106
            Dim a As Integer = &H149580 + 44 * s
            PutText(a, 舰名(s Mod 11) & CStr(s + 1))
            exe(a + 4) = CByte((s * 11) Mod 237)  '舰长
            exe(a + 5) = CByte(s Mod 39)  '船体
            BitConverter.GetBytes(CUShort((s * 73 + 5) Mod 512)).CopyTo(exe, a + 6)  '装备
            For j As Integer = 0 To 2
                exe(a + 8 + j) = CByte((s + j * 5) Mod 16)  '帆
            Next
            For k As Integer = 0 To 30
                exe(a + 11 + k) = 舱室(s, k)
            Next
            exe(a + 42) = CByte(s Mod 6)  '大炮
        Next
        Dim 大炮名() As String = {"輕砲", "加農砲", "長砲", "重砲", "臼砲", "巨砲"}
        Dim 武装度() As Integer = {0, 0, 100, 300, 600, 1000}
        For c As Integer = 0 To 5
            Dim a As Integer = &H16EFF0 + 19 * c
            big5.GetBytes(大炮名(c)).CopyTo(exe, a)
            exe(a + 15) = CByte(10 + c * 7)  '燃烧率
            exe(a + 16) = CByte(5 + c * 3)  '杀伤力
            exe(a + 17) = CByte(2 + c)  '威力
            exe(a + 18) = CByte(4 + c * 5)  '价格/20
            If c >= 2 Then PutInt(&H2E49C + 8 * c + 4, 武装度(c))
        Next
        ' The six range stubs and the 射程Type pointer table between them.
        Dim 射程() As Integer = {&H67BB0, &H67BB6, &H67BD8, &H67BDE, &H67BE4, &H67BEA}
        For c As Integer = 0 To 5
            PutMov(射程(c), 3 + c * 2)
            PutInt(&H67BC0 + 4 * c, 射程((c + 1) Mod 6) + 代码)
        Next
        PutHex(&H67BBC, "CC CC CC CC")
        ' 船舱: 19-byte records, and 22-byte ones for 13, 14, 17 and 18.
        Dim 舱名() As String = {"船長室", "航海室", "甲板", "倉庫", "船艙", "樓梯", "走廊", "水兵室", "砲台", "糧艙", "貨艙", "客艙", "特殊室",
                               "實心彈", "散彈", "火船", "霰彈", "臼砲彈", "迫擊彈", "雙連彈", "鏈彈", "瞭望台", "船首像", "空艙"}
        For n As Integer = 0 To 23
            Dim a As Integer
            Select Case n
                Case 0 To 12 : a = &H16490 + 19 * n
                Case 13, 14 : a = &H16469 + 22 * n
                Case 15, 16 : a = &H16496 + 19 * n
                Case 17, 18 : a = &H16463 + 22 * n
                Case Else : a = &H1649C + 19 * n
            End Select
            Dim 技能 As Integer = If(n Mod 5 = 4, 11, n Mod 10)
            If n = 13 OrElse n = 14 OrElse n = 17 OrElse n = 18 Then
                PutInt(a + 1, 20 + n * 3) : exe(a + 6) = 技能 : PutText(a + 8, 舱名(n))
            Else
                exe(a + 1) = CByte(20 + n * 3) : exe(a + 3) = 技能 : PutText(a + 5, 舱名(n))
            End If
        Next
        ' 对应职务: pointers at 90852 for cabins 0 to 20 to "mov eax, post" stubs; the others use the
        ' stub that the byte at 90744 gives. Post 17 is the cabin that keeps its own skill.
        Dim 职务() As Integer = {0, 1, 2, 3, 17, 5, 6, 7}
        For k As Integer = 0 To 7
            PutMov(&H16280 + 6 * k, 职务(k))
        Next
        For n As Integer = 0 To 20
            PutInt(90852 + 4 * n, &H16280 + 6 * (n Mod 8) + 代码)
        Next
        exe(90744) = &H16280 + 6 * 7 - 90745
        ' 可进驻: cabins 9 to 24 pick one of four pointers through a byte table; the others jump
        ' by the byte at 92427. A target starting with &HB8 allows the cabin.
        PutMov(&H16950, 1) : PutHex(&H16956, "33 C0 C3")
        For k As Integer = 0 To 3
            PutInt(92452 + 4 * k, If(k Mod 2 = 0, &H16950, &H16956) + 代码)
        Next
        For n As Integer = 9 To 24
            exe(92468 + n - 9) = CByte(n Mod 4)
        Next
        exe(92427) = 8 : PutMov(92428 + 8, 1)
        Dim 水手() As Integer = {4, 6, 8, 10}, 耐久() As Integer = {5, 10, 15, 20}, 减值() As Integer = {0, 5, 10, 15}
        For i As Integer = 0 To 3
            PutInt(&H143A08 + 4 * i, 水手(i))
            PutInt(&H175648 + 4 * i, 耐久(i))
            PutInt(&H1439F8 + 4 * i, 减值(i))
        Next
        For i As Integer = 0 To 5
            BitConverter.GetBytes(CUShort(1 + i * 2)).CopyTo(exe, &H1439E8 + 2 * i)
        Next
        Dim 名() As String = {"約翰", "彼得", "馬可", "保羅", "安娜", "瑪麗", "查理", "亨利", "威廉", "喬治", "法蘭西斯", "阿里", "若昂"}
        Dim 姓() As String = {"德雷克", "霍金斯", "達伽馬", "麥哲倫", "哥倫布", "", "卡伯特"}
        Dim 教名() As String = {"", "路易", "", "安東尼", "", "", "多明我"}
        For i As Integer = 0 To 234
            Dim a As Integer = &H147F98 + 12 * i
            PutText(a, 名(i Mod 13) & CStr(i))
            If 姓(i Mod 7) <> "" Then PutText(a + 4, 姓(i Mod 7))
            If 教名(i Mod 7) <> "" Then PutText(a + 8, 教名(i Mod 7))
        Next
        Dim 职务名() As String = {"船長", "大副", "航海長", "砲術長", "主計長", "船醫", "廚師", "木匠", "水手長", "瞭望手", "舵手", "參謀", "牧師", "飼養員", "樂師", "見習生"}
        For i As Integer = 0 To 15
            PutText(&H140D68 + 4 * i, 职务名(i))
        Next
        Dim 技能名() As String = {"統率", "航海", "劍術", "砲術", "測量", "會計", "醫術", "交涉", "宗教", "料理"}
        For i As Integer = 0 To 9
            PutText(&H173910 + 4 * i, 技能名(i))
        Next
        ' 装备价格: pointers at 887724 to "add ecx, price" instructions; the price is 2 bytes in.
        For i As Integer = 0 To 8
            Dim a As Integer = &HD8BD0 + 8 * i
            PutHex(a, "81 C1") : PutInt(a + 2, 100 + 50 * i) : exe(a + 6) = &HC3
            PutInt(887724 + 4 * i, a + 代码)
        Next
        exe(910520) = 2 : exe(910536) = 3  '首炮、尾炮的门数
        exe(&HDE493) = 12 : PutInt(&HDE497, 12)  '门数下限
        exe(&HDE49F) = 96 : PutInt(&HDE4A1, 96)  '门数上限
        exe(&H314A3) = 4 : exe(&H314B0) = 4 : exe(&H31503) = 6  '水兵室、炮台、货舱上限
        ' Every switch of c扩展 in its off state; the patches that only report support are present.
        PutHex(&HED509, "74 37 8B 4C 24 10 B2 01 D2 E2 84 50 3C 74 2A 8B 54 24 14 33 C9 66 8B 48 3A 3B CA 7F 1C 8B 4C 24 20 83 F9 04 74 09 33 D2 8A 50 0C 3B D1 75 0A 8D 47 64 43 89 45 00 83 C5 04 83 C6 40 47 81 FE C0 09 00 00 7C B0 5F 5E 8B C3 5D 5B 83 C4 08 C2 08 00 90 90 90 90 90 90 CC CC")
        PutHex(&HD9488, "46 83 C7 64 81 FE C2 00 00 00 7C E1 5F 8B C5 5E 5D 5B C2 08 00 90 90 90 CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC")
        PutHex(&HDEA52, "22 0F 8D 93 00 00 00")
        PutHex(&H3107D, "8B F0 83 EE 02 F7 DE 1B F6 83 E6 06")
        exe(&H314EE) = &H75
        exe(&H2FC32) = &H74 : PutHex(&H315F0, "0F 84 D0 00 00 00") : PutHex(&H31645, "74 7F")
        PutHex(&H4E321, "8D 04 80 8D 04 80 8D 34 86")
        PutHex(&H4E37D, "8D 04 80 8D 34 80 C1 E6 02")
        PutHex(&H4E4E9, "8D 0C 80 0F AF C5 8D 0C 89 C1 E1 02 8B D1")
        PutHex(&HA8462, "8D 04 80 8D 04 80 C1 E0 02")
        PutHex(&HADAFC, "E8 21 A4 F5 FF") : PutHex(&HADB64, "E8 B9 A3 F5 FF")
        For i As Integer = 0 To 48
            exe(&HADDD0 + i) = &HCC : exe(&HADE03 + i) = &HCC
        Next
        PutHex(&H76155, "E8 46 96 0B 00")
        exe(&HABC88) = &HE9 : exe(&HABCDA) = &HE9 : exe(&HD8FF9) = &H66
        Return exe
    End Function

    ''' <summary>
    ''' The cabin code of slot k of ship s, within the editor's limits: at most 2 水兵室, 4 炮台 and
    ''' 6 货舱, one 粮舱 or more, and each special shell once. 23 is an empty slot.
    ''' </summary>
    Private Function 舱室(ByVal s As Integer, ByVal k As Integer) As Byte
        Select Case k
            Case 0 To 2 : Return If((s + k) Mod 3 = 0, 23, 12)
            Case 3 To 8, 14, 15 : Return (s + k) Mod 7
            Case 9 : Return 9
            Case 10, 11, 16 : Return 7 + (s + k) Mod 2  '水兵室或炮台
            Case 17, 18, 22 : Return 8 + (s + k) Mod 4  '炮台、粮舱、货舱或客舱
            Case 23 To 27, 30 : Return If((s + k) Mod 2 = 0, 23, 10)
            Case Else
                Dim n As Integer = Array.IndexOf(New Integer() {12, 13, 19, 20, 21, 28, 29}, k)
                Return If((s + n) Mod 2 = 0, 23, 13 + (s + n) Mod 8)
        End Select
    End Function

    Private Function 海员名文件() As Byte()
        Dim b(235 * 48 - 1) As Byte
        For i As Integer = 0 To 234
            big5.GetBytes("自定" & CStr(i Mod 100)).CopyTo(b, 48 * i)  '姓氏
            If i Mod 3 = 0 Then big5.GetBytes("教名").CopyTo(b, 48 * i + 16)
            big5.GetBytes("水手" & CStr(i)).CopyTo(b, 48 * i + 32)  '名字
        Next
        Return b
    End Function
#End Region

#Region "pictures"
    ''' <summary>
    ''' A packed 8-bit DIB, a BMP without its file header: a block of colour n with a border.
    ''' </summary>
    Public Function Pb(ByVal w As Integer, ByVal h As Integer, ByVal n As Integer) As Byte()
        Dim stride As Integer = ((w + 3) \ 4) * 4
        Dim b(40 + 16 + stride * h - 1) As Byte
        PutInt(b, 0, 40) : PutInt(b, 4, w) : PutInt(b, 8, h)
        b(12) = 1 : b(14) = 8 : PutInt(b, 20, stride * h) : PutInt(b, 32, 4)
        Dim c As Integer = 40
        For Each rgb As Integer In {&HFFFFFF, (n * 2654435) And &HFFFFFF, &H202020, (n * 40503 + &H808080) And &HFFFFFF}
            PutInt(b, c, rgb) : c += 4
        Next
        For y As Integer = 0 To h - 1
            For x As Integer = 0 To w - 1
                b(56 + y * stride + x) = If(x < 2 OrElse y < 2 OrElse x >= w - 2 OrElse y >= h - 2, 2, If(y < h \ 2, 1, 3))
            Next
        Next
        Return b
    End Function
    Private Function Bmp(ByVal w As Integer, ByVal h As Integer, ByVal n As Integer) As Byte()
        Dim p() As Byte = Pb(w, h, n)
        Dim b(14 + p.Length - 1) As Byte
        b(0) = AscW("B") : b(1) = AscW("M")
        PutInt(b, 2, b.Length) : PutInt(b, 10, 14 + 40 + 16)
        p.CopyTo(b, 14)
        Return b
    End Function
    Private Sub PutInt(ByVal b() As Byte, ByVal a As Integer, ByVal v As Integer)
        BitConverter.GetBytes(v).CopyTo(b, a)
    End Sub
    Private Sub PutBE(ByVal b As Stream, ByVal v As Integer)
        b.WriteByte((v >> 24) And 255) : b.WriteByte((v >> 16) And 255) : b.WriteByte((v >> 8) And 255) : b.WriteByte(v And 255)
    End Sub

    ''' <summary>
    ''' An LS archive: "Ls12" padded to 16 bytes, a 256-byte dictionary, 12-byte big-endian entries
    ''' (stored length, unpacked length, offset), a zero terminator, then the data. Even entries are
    ''' stored compressed, odd ones as they are.
    ''' </summary>
    Public Function LS(ByVal items As List(Of Byte())) As Byte()
        Dim dic(255) As Byte
        For i As Integer = 0 To 255
            dic(i) = CByte((i * 167 + 13) Mod 256)
        Next
        Dim data As New List(Of Byte())
        For i As Integer = 0 To items.Count - 1
            data.Add(If(i Mod 2 = 0, 压缩(items(i), dic), items(i)))
        Next
        Dim ms As New MemoryStream
        ms.Write(Text.Encoding.ASCII.GetBytes("Ls12            "), 0, 16)
        ms.Write(dic, 0, 256)
        Dim o As Integer = 276 + 12 * items.Count
        For i As Integer = 0 To items.Count - 1
            PutBE(ms, data(i).Length) : PutBE(ms, items(i).Length) : PutBE(ms, o)
            o += data(i).Length
        Next
        PutBE(ms, 0)
        For Each d As Byte() In data
            ms.Write(d, 0, d.Length)
        Next
        Return ms.ToArray
    End Function

    ''' <summary>
    ''' Codes read high bit first: k one bits, a zero, then k + 1 bits v give 2^(k+1) - 2 + v. Below
    ''' 256 a code is a dictionary index; 256 + d is a back reference d bytes back, followed by the
    ''' code of its length less 3.
    ''' </summary>
    Private Function 压缩(ByVal src() As Byte, ByVal dic() As Byte) As Byte()
        Dim bits As New List(Of Boolean)
        Dim code = Sub(v As Integer)
                       Dim k As Integer = 0
                       Do While v >= (2 << (k + 1)) - 2
                           k += 1
                       Loop
                       v -= (2 << k) - 2
                       For j As Integer = 1 To k : bits.Add(True) : Next
                       bits.Add(False)
                       For j As Integer = k To 0 Step -1 : bits.Add(((v >> j) And 1) = 1) : Next
                   End Sub
        Dim i As Integer = 0
        Do While i < src.Length
            Dim best As Integer = 0, dist As Integer = 0
            For d As Integer = 1 To Math.Min(i, 64)
                Dim l As Integer = 0
                Do While i + l < src.Length AndAlso src(i + l) = src(i + l - d)
                    l += 1
                Loop
                If l > best Then best = l : dist = d
            Next
            If best >= 3 Then
                code(256 + dist) : code(best - 3) : i += best
            Else
                code(Array.IndexOf(dic, src(i))) : i += 1
            End If
        Loop
        Dim b((bits.Count + 7) \ 8 - 1) As Byte
        For j As Integer = 0 To bits.Count - 1
            If bits(j) Then b(j \ 8) = b(j \ 8) Or (128 >> (j Mod 8))
        Next
        Return b
    End Function

    ''' <summary>
    ''' An ILNK file: the count at byte 4, then count + 1 Int32 offsets from byte 8, where entry n ends
    ''' at the start of entry n + 1.
    ''' </summary>
    Private Function ILNK(ByVal items As List(Of Byte())) As Byte()
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        w.Write(Text.Encoding.ASCII.GetBytes("ILNK")) : w.Write(items.Count)
        Dim o As Integer = 8 + 4 * (items.Count + 1)
        For Each it As Byte() In items
            w.Write(o) : o += it.Length
        Next
        w.Write(o)
        For Each it As Byte() In items
            w.Write(it)
        Next
        Return ms.ToArray
    End Function
#End Region
End Module
