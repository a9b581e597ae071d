' Decodes game images by index from the StlShip, Gun, DeckScrn and DeckShip archives, or returns
' built-in resources, and gives Nothing for indexes outside each function's accepted range.
' Archive bytes are wrapped in a MemoryStream and loaded with Bitmap.FromStream, and the stream is
' not disposed, since GDI+ needs it for as long as the bitmap lives.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Class cBitmap

    Public Shared Function 船(ByVal i As Integer) As Bitmap

        Select Case i
            ' Entries 0 to 33 are decoded with no check against StlShip.itemcount, so StlShip must
            ' hold at least 34 items.
            Case 0 To 33
                Dim data() As Byte = mBitmap.PbToBmp(StlShip, i)
                Dim res As Bitmap = Bitmap.FromStream(New MemoryStream(data))

                Return res

            ' Indexes 34 to 38 load only when i扩展.显示隐藏船体图标 is set and the index is below
            ' StlShip.itemcount; otherwise the result is Nothing.
            Case 34 To 38
                If (i扩展.显示隐藏船体图标) Then
                    Select Case i
                        Case 0 To StlShip.itemcount - 1
                            Dim data() As Byte = mBitmap.PbToBmp(StlShip, i)
                            Dim res As Bitmap = Bitmap.FromStream(New MemoryStream(data))

                            Return res
                    End Select
                    Return Nothing
                Else
                    Return Nothing
                End If

            Case Else
                Return Nothing

        End Select
    End Function

    Public Shared Function 大炮(ByVal i As Integer) As Bitmap
        Select Case i
            ' Valid indexes run up to the upper bound of m大炮.i大炮, so that array's size sets how
            ' many gun images can be returned.
            Case 0 To UBound(m大炮.i大炮)
                Dim data() As Byte = mBitmap.PbToBmp(Gun.item(i, True), Nothing)
                Dim bmp As Bitmap = Bitmap.FromStream(New MemoryStream(data))

                Return bmp

            Case Else
                Return Nothing

        End Select
    End Function


    Public Shared Function 帆(ByVal i As Integer) As Bitmap
        Dim s As Integer

        ' Maps 0 to 3 onto DeckScrn entries 29 to 32; any other i leaves s at 0 and loads entry 0.
        Select Case i
            Case 0
                s = 29
            Case 1
                s = 30
            Case 2
                s = 31
            Case 3
                s = 32
        End Select
        Dim data() As Byte = DeckScrn.item(s, True)
        Dim res As Bitmap = Bitmap.FromStream(New MemoryStream(data))

        Return res
    End Function

    Public Shared Function 装备(ByVal i As Integer) As Bitmap
        Dim s As Integer

        ' Equipment 0 to 3 use entries 21 to 24, 6 to 8 use 25 to 27, and 4 and 5 share entry 28;
        ' for example, 装备(7) loads entry 26.
        Select Case i
            Case 0
                s = 21
            Case 1
                s = 22
            Case 2
                s = 23
            Case 3
                s = 24
            Case 4
                s = 28
            Case 5
                s = 28
            Case 6
                s = 25
            Case 7
                s = 26
            Case 8
                s = 27
        End Select
        Dim data() As Byte = DeckScrn.item(s, True)
        Dim res As Bitmap = Bitmap.FromStream(New MemoryStream(data))

        Return res
    End Function


    Public Shared Function 内景图(ByVal i As Integer) As Bitmap
        Select Case i
            Case 0 To DeckShip.itemcount - 1
                Dim data() As Byte = DeckShip.item(i)
                Using b As Bitmap = Bitmap.FromStream(New MemoryStream(data))

                    ' Crops a 536 by 360 area starting at (16, 48), so the source must reach at least
                    ' x 552 and y 408, or Clone throws. The full source is released once cropped.
                    Return b.Clone(New Rectangle(16, 48, 536, 360), Imaging.PixelFormat.Undefined)
                End Using

            Case Else
                Return Nothing

        End Select
    End Function

    Public Shared Function 船舱(ByVal i As Integer) As Bitmap
        Select Case i
            Case 0 To 22
                Dim s As Integer

                ' Indexes 0 to 20 map straight to DeckScrn entries, while 21 and 22 both use entry
                ' 28, the same image 装备 returns for 4 and 5.
                Select Case i
                    Case 0 To 20
                        s = i
                    Case 21, 22
                        s = 28
                End Select
                Dim data() As Byte = DeckScrn.item(s, True)
                Dim res As Bitmap = Bitmap.FromStream(New MemoryStream(data))

                Return res

            Case Else
                Return Nothing
        End Select
    End Function

    Public Shared Function 规格(ByVal i As Integer) As Bitmap
        ' Returns embedded project resources for 0 to 3, with no archive read.
        Select Case i
            Case 0
                Return Global.DordaFen.My.Resources.img_小型
            Case 1
                Return Global.DordaFen.My.Resources.img_中型
            Case 2
                Return Global.DordaFen.My.Resources.img_大型
            Case 3
                Return Global.DordaFen.My.Resources.img_巨型
            Case Else
                Return Nothing
        End Select
    End Function

   End Class
