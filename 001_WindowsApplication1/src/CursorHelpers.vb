Imports System.Drawing.Imaging

Module CursorHelpers

    ''' <summary>
    ''' The caller keeps ownership of src. The hotspot is in pixels from the top-left corner. Null
    ''' or zero-size input throws ArgumentException. The cursor is read from a .cur file written in
    ''' memory (32 bpp colour and a 1 bpp mask), which Cursor(Stream) parses itself, with no native
    ''' call, so it works under Mono as well.
    ''' </summary>
    Public Function CursorFromBitmapWithHotspot(src As Bitmap, hotspotX As Integer, hotspotY As Integer) As Cursor
        If src Is Nothing OrElse src.Width = 0 OrElse src.Height = 0 Then
            Throw New ArgumentException("Bitmap is null or empty.")
        End If

        ' Redraw into 32bpp ARGB so every source pixel format is read the same way.
        Dim bmp As New Bitmap(src.Width, src.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImageUnscaled(src, 0, 0)
        End Using

        Dim w As Integer = bmp.Width
        Dim h As Integer = bmp.Height
        ' Each row of the 1 bpp AND mask is padded to whole 32-bit words.
        Dim riadokMasky As Integer = ((w + 31) \ 32) * 4
        Dim ms As New IO.MemoryStream()
        Dim bw As New IO.BinaryWriter(ms)

        ' Header: reserved, type 2 (cursor), one image. Its entry: width and height (0 means 256),
        ' no palette, the hotspot, the length of the image data and its offset (6 + 16 bytes).
        bw.Write(CShort(0)) : bw.Write(CShort(2)) : bw.Write(CShort(1))
        bw.Write(CByte(w And 255)) : bw.Write(CByte(h And 255)) : bw.Write(CByte(0)) : bw.Write(CByte(0))
        bw.Write(CShort(hotspotX)) : bw.Write(CShort(hotspotY))
        bw.Write(40 + (w * 4 + riadokMasky) * h) : bw.Write(22)

        ' BITMAPINFOHEADER: its height counts the colour rows and the mask rows.
        bw.Write(40) : bw.Write(w) : bw.Write(h * 2) : bw.Write(CShort(1)) : bw.Write(CShort(32))
        bw.Write(0) : bw.Write((w * 4 + riadokMasky) * h) : bw.Write(0) : bw.Write(0) : bw.Write(0) : bw.Write(0)

        ' Colour rows bottom-up, each pixel as B, G, R, A (ToArgb in little-endian order).
        For y = h - 1 To 0 Step -1
            For x = 0 To w - 1
                bw.Write(bmp.GetPixel(x, y).ToArgb())
            Next
        Next
        ' Mask rows bottom-up: a set bit leaves the screen pixel, for the transparent pixels.
        For y = h - 1 To 0 Step -1
            Dim maska(riadokMasky - 1) As Byte
            For x = 0 To w - 1
                If bmp.GetPixel(x, y).A < 128 Then maska(x \ 8) = maska(x \ 8) Or CByte(&H80 >> (x Mod 8))
            Next
            bw.Write(maska)
        Next
        bmp.Dispose()

        ms.Position = 0
        Return New Cursor(ms)
    End Function

End Module
