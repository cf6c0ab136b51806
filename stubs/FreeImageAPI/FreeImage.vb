' Stand-in for the FreeImage .NET wrapper (FreeImageAPI / FreeImageNET.dll).
' It holds only the few members CymeVel calls (PM_Main.ImageFiles.vb ToFile, QuickConvert.vb
' ConvertImages) and hands the work to Debian's native libfreeimage (libfreeimage.so.3)
' through DllImport. Written from the callers; not the original wrapper's code.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace FreeImageAPI

    ''' <summary>Handle to a native FreeImage bitmap. The default value is the null handle.</summary>
    Public Structure FIBITMAP
        Friend data As IntPtr

        ''' <summary>Clears the handle (does not free the native bitmap; use FreeImage.Unload).</summary>
        Public Sub SetNull()
            data = IntPtr.Zero
        End Sub
    End Structure

    ''' <summary>FreeImage format ids (values as in FreeImage.h).</summary>
    Public Enum FREE_IMAGE_FORMAT
        FIF_UNKNOWN = -1
        FIF_PCX = 10
        FIF_TARGA = 17
        FIF_TIFF = 18
        FIF_WBMP = 19
        FIF_PSD = 20
        FIF_DDS = 24
        FIF_RAW = 34
    End Enum

    ''' <summary>Load flags (values as in FreeImage.h).</summary>
    Public Enum FREE_IMAGE_LOAD_FLAGS
        [DEFAULT] = 0
        RAW_DISPLAY = 2
    End Enum

    ''' <summary>Save flags (values as in FreeImage.h).</summary>
    Public Enum FREE_IMAGE_SAVE_FLAGS
        TIFF_NONE = &H800
        TIFF_LZW = &H4000
    End Enum

    Public NotInheritable Class FreeImage

        Private Const DllName As String = "libfreeimage.so.3"

        Private Sub New()
        End Sub

        <DllImport(DllName, EntryPoint:="FreeImage_Load", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
        Private Shared Function NativeLoad(fif As Integer, <MarshalAs(UnmanagedType.LPStr)> filename As String, flags As Integer) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_Save", CharSet:=CharSet.Ansi, BestFitMapping:=False)>
        Private Shared Function NativeSave(fif As Integer, dib As IntPtr, <MarshalAs(UnmanagedType.LPStr)> filename As String, flags As Integer) As Integer
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_Unload")>
        Private Shared Sub NativeUnload(dib As IntPtr)
        End Sub

        <DllImport(DllName, EntryPoint:="FreeImage_OpenMemory")>
        Private Shared Function OpenMemory(data As IntPtr, size As UInteger) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_CloseMemory")>
        Private Shared Sub CloseMemory(stream As IntPtr)
        End Sub

        <DllImport(DllName, EntryPoint:="FreeImage_GetFileTypeFromMemory")>
        Private Shared Function GetFileTypeFromMemory(stream As IntPtr, size As Integer) As Integer
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_LoadFromMemory")>
        Private Shared Function LoadFromMemory(fif As Integer, stream As IntPtr, flags As Integer) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_ConvertTo32Bits")>
        Private Shared Function ConvertTo32Bits(dib As IntPtr) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_ConvertToStandardType")>
        Private Shared Function ConvertToStandardType(dib As IntPtr, scaleLinear As Integer) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_GetWidth")>
        Private Shared Function GetWidth(dib As IntPtr) As UInteger
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_GetHeight")>
        Private Shared Function GetHeight(dib As IntPtr) As UInteger
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_GetScanLine")>
        Private Shared Function GetScanLine(dib As IntPtr, scanline As Integer) As IntPtr
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_GetDotsPerMeterX")>
        Private Shared Function GetDotsPerMeterX(dib As IntPtr) As UInteger
        End Function

        <DllImport(DllName, EntryPoint:="FreeImage_GetDotsPerMeterY")>
        Private Shared Function GetDotsPerMeterY(dib As IntPtr) As UInteger
        End Function

        ' Native code does not see MONO_IOMAP, so Windows separators are turned into '/'.
        Private Shared Function NativePath(filename As String) As String
            If filename Is Nothing OrElse Path.DirectorySeparatorChar = "\"c Then Return filename
            Return filename.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Private Shared Function Handle(p As IntPtr) As FIBITMAP
            Dim dib As New FIBITMAP
            dib.data = p
            Return dib
        End Function

        ''' <summary>Loads a file; returns a null FIBITMAP on failure.</summary>
        Public Shared Function Load(format As FREE_IMAGE_FORMAT, filename As String, flags As FREE_IMAGE_LOAD_FLAGS) As FIBITMAP
            If filename Is Nothing OrElse format = FREE_IMAGE_FORMAT.FIF_UNKNOWN Then Return New FIBITMAP
            Return Handle(NativeLoad(CInt(format), NativePath(filename), CInt(flags)))
        End Function

        ''' <summary>Loads the stream from its current position to its end, format detected from
        ''' those bytes; returns a null FIBITMAP on failure.</summary>
        Public Shared Function LoadFromStream(stream As Stream) As FIBITMAP
            If stream Is Nothing Then Return New FIBITMAP
            Dim bytes As Byte()
            Using buf As New MemoryStream
                stream.CopyTo(buf)
                bytes = buf.ToArray()
            End Using
            If bytes.Length = 0 Then Return New FIBITMAP
            Dim pin As GCHandle = GCHandle.Alloc(bytes, GCHandleType.Pinned)
            Try
                Dim mem As IntPtr = OpenMemory(pin.AddrOfPinnedObject(), CUInt(bytes.Length))
                If mem = IntPtr.Zero Then Return New FIBITMAP
                Try
                    Dim fif As Integer = GetFileTypeFromMemory(mem, 0)
                    If fif < 0 Then Return New FIBITMAP
                    Return Handle(LoadFromMemory(fif, mem, 0))
                Finally
                    CloseMemory(mem)
                End Try
            Finally
                pin.Free()
            End Try
        End Function

        ''' <summary>Copies the image into a new 32bpp ARGB Bitmap (independent of dib).
        ''' Returns Nothing for a null handle or an image that cannot be converted.</summary>
        Public Shared Function GetBitmap(dib As FIBITMAP) As Bitmap
            If dib.data = IntPtr.Zero Then Return Nothing
            Dim src As IntPtr = ConvertTo32Bits(dib.data)
            If src = IntPtr.Zero Then
                ' Non-standard types (16-bit grey, float, ...): scale to 8 bits per sample first.
                Dim std As IntPtr = ConvertToStandardType(dib.data, 1)
                If std = IntPtr.Zero Then Return Nothing
                src = ConvertTo32Bits(std)
                NativeUnload(std)
                If src = IntPtr.Zero Then Return Nothing
            End If
            Try
                Dim w As Integer = CInt(GetWidth(src)), h As Integer = CInt(GetHeight(src))
                If w <= 0 OrElse h <= 0 Then Return Nothing
                Dim bmp As New Bitmap(w, h, PixelFormat.Format32bppArgb)
                Dim bd As BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
                Try
                    ' 32-bit FreeImage pixels are B,G,R,A in memory (little endian), as in GDI+;
                    ' FreeImage scanline 0 is the bottom row.
                    Dim row(w * 4 - 1) As Byte
                    For y As Integer = 0 To h - 1
                        Marshal.Copy(GetScanLine(src, h - 1 - y), row, 0, row.Length)
                        Marshal.Copy(row, 0, IntPtr.Add(bd.Scan0, y * bd.Stride), row.Length)
                    Next
                Finally
                    bmp.UnlockBits(bd)
                End Try
                Dim dx As UInteger = GetDotsPerMeterX(src), dy As UInteger = GetDotsPerMeterY(src)
                If dx > 0 AndAlso dy > 0 Then bmp.SetResolution(CSng(dx * 0.0254), CSng(dy * 0.0254))
                Return bmp
            Finally
                NativeUnload(src)
            End Try
        End Function

        ''' <summary>Saves dib to filename; False for a null handle or a failed save.</summary>
        Public Shared Function Save(format As FREE_IMAGE_FORMAT, dib As FIBITMAP, filename As String, flags As FREE_IMAGE_SAVE_FLAGS) As Boolean
            If dib.data = IntPtr.Zero OrElse filename Is Nothing Then Return False
            Return NativeSave(CInt(format), dib.data, NativePath(filename), CInt(flags)) <> 0
        End Function

        ''' <summary>Frees the native bitmap; FreeImage ignores a null one.</summary>
        Public Shared Sub Unload(dib As FIBITMAP)
            NativeUnload(dib.data)
        End Sub

    End Class

End Namespace
