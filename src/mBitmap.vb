''' <summary>
''' Pictures of the game's archives. A Pb entry is taken as a packed DIB: a BITMAPINFOHEADER, its
''' colour table and the pixel rows, which is a BMP file without its 14-byte file header.
''' </summary>
Friend Module mBitmap
    Public Function PbToBmp(ByVal archive As cLs, ByVal i As Integer) As Byte()
        Return PbToBmp(archive.item(i), Nothing)
    End Function
    ''' <summary>
    ''' The bytes of a BMP file for Bitmap.FromStream. A palette that is not Nothing replaces the
    ''' colour table.
    ''' </summary>
    Public Function PbToBmp(ByVal data() As Byte, ByVal palette() As Byte) As Byte()
        Dim hsize As Integer = BitConverter.ToInt32(data, 0)
        Dim bits As Integer = BitConverter.ToUInt16(data, 14)
        Dim colours As Integer = BitConverter.ToInt32(data, 32)
        If colours = 0 AndAlso bits <= 8 Then colours = 1 << bits
        Dim bmp(14 + data.Length - 1) As Byte
        bmp(0) = AscW("B") : bmp(1) = AscW("M")
        BitConverter.GetBytes(bmp.Length).CopyTo(bmp, 2)
        BitConverter.GetBytes(14 + hsize + colours * 4).CopyTo(bmp, 10)
        data.CopyTo(bmp, 14)
        If palette IsNot Nothing Then Array.Copy(palette, 0, bmp, 14 + hsize, Math.Min(palette.Length, colours * 4))
        Return bmp
    End Function
    ''' <summary>
    ''' Draws an image in grey, for disabled or unchecked controls.
    ''' </summary>
    Friend GrayScale As Imaging.ImageAttributes = GrayAttributes()
    Private Function GrayAttributes() As Imaging.ImageAttributes
        Dim m As New Imaging.ColorMatrix(New Single()() { _
            New Single() {0.3, 0.3, 0.3, 0, 0}, _
            New Single() {0.59, 0.59, 0.59, 0, 0}, _
            New Single() {0.11, 0.11, 0.11, 0, 0}, _
            New Single() {0, 0, 0, 1, 0}, _
            New Single() {0, 0, 0, 0, 1}})
        Dim a As New Imaging.ImageAttributes
        a.SetColorMatrix(m)
        Return a
    End Function
    ''' <summary>
    ''' The image with its longer side at size and its aspect ratio kept, or size by size when
    ''' stretch is True.
    ''' </summary>
    Public Function getThumb(ByVal img As Image, ByVal size As Integer, ByVal stretch As Boolean) As Image
        Dim w As Integer = size, h As Integer = size
        If Not stretch Then
            If img.Width >= img.Height Then
                h = Math.Max(1, img.Height * size \ img.Width)
            Else
                w = Math.Max(1, img.Width * size \ img.Height)
            End If
        End If
        Dim b As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(b)
            g.DrawImage(img, 0, 0, w, h)
        End Using
        Return b
    End Function
End Module
