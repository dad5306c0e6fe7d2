Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module CursorHelpers

    ''' <summary>
    ''' SetLastError lets GetLastWin32Error read the failure code of this call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="CreateIconIndirect", SetLastError:=True)>
    Private Function CreateIconIndirect(ByRef ii As ICONINFO) As IntPtr
    End Function

    <DllImport("gdi32.dll", EntryPoint:="DeleteObject", SetLastError:=True)>
    Private Function DeleteObject(hObject As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="DestroyIcon", SetLastError:=True)>
    Private Function DestroyIcon(hIcon As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' The caller keeps ownership of src. The hotspot is in pixels from the top-left corner. Null
    ''' or zero-size input throws ArgumentException.
    ''' </summary>
    Public Function CursorFromBitmapWithHotspot(src As Bitmap, hotspotX As Integer, hotspotY As Integer) As Cursor
        If src Is Nothing OrElse src.Width = 0 OrElse src.Height = 0 Then
            Throw New ArgumentException("Bitmap is null or empty.")
        End If

        ' Redraw into 32bpp ARGB so every source pixel format reaches GetHbitmap the same way.
        Dim bmp As New Bitmap(src.Width, src.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImageUnscaled(src, 0, 0)
        End Using

        Dim hColor As IntPtr = IntPtr.Zero
        Dim hMask As IntPtr = IntPtr.Zero
        Dim hIcon As IntPtr = IntPtr.Zero
        Dim result As Cursor = Nothing

        Try
            hColor = bmp.GetHbitmap()
            hMask = New Bitmap(bmp.Width, bmp.Height, PixelFormat.Format1bppIndexed).GetHbitmap()

            Dim ii As ICONINFO = New ICONINFO()
            ' False makes CreateIconIndirect build a cursor. An icon would ignore the hotspot and
            ' use the centre.
            ii.fIcon = False
            ii.xHotspot = hotspotX
            ii.yHotspot = hotspotY
            ii.hbmColor = hColor
            ii.hbmMask = hMask

            ' The system copies both bitmaps, so their handles are deleted in Finally whether or
            ' not this succeeds.
            hIcon = CreateIconIndirect(ii)
            If hIcon = IntPtr.Zero Then
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If

            result = New Cursor(hIcon)
            ' Clearing the handle keeps Finally from destroying the icon the Cursor now uses.
            hIcon = IntPtr.Zero
        Finally
            If hIcon <> IntPtr.Zero Then DestroyIcon(hIcon)
            If hColor <> IntPtr.Zero Then DeleteObject(hColor)
            If hMask <> IntPtr.Zero Then DeleteObject(hMask)
            bmp.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Field order and types must match Win32 ICONINFO. Boolean marshals as a 4-byte BOOL.
    ''' </summary>
    Private Structure ICONINFO
        Public fIcon As Boolean
        Public xHotspot As Integer
        Public yHotspot As Integer
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

End Module
