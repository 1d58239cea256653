' Turns a picture stored as bytes in the database into a System.Drawing image through OLE and GDI.
' ImageFromBlob writes the bytes into an in-memory COM stream and lets OleLoadPicture build an
' IPicture from it. The GDI object type behind the picture's handle then chooses the result: a
' bitmap, a copy of an enhanced metafile, or, for an old-style Windows metafile, a metafile
' rebuilt from the raw bytes by MetafileFromWMFBlob. The declarations supply the native calls and
' layouts those paths need, and ClipboardMetafileHelper borrows CopyEnhMetaFile and
' DeleteEnhMetaFile from here.
Imports System.Runtime.InteropServices

Public Class DBHelper

    ' GetDeviceCaps
    Public Const LOGPIXELSX As Integer = 88
    Public Const LOGPIXELSY As Integer = 90

    ' SetMapMode
    Public Const MM_ANISOTROPIC As Integer = 8
    ''' <summary>
    ''' With hGlobal zero the stream allocates its own memory, and bDelete True frees that memory
    ''' when the stream is released.
    ''' </summary>
    <DllImport("ole32.dll")> _
    Public Shared Sub CreateStreamOnHGlobal(ByVal hGlobal As IntPtr, ByVal bDelete As Boolean, ByRef stm As UCOMIStream)

    End Sub
    ''' <summary>
    ''' Reads lSize bytes from the stream's current position and returns the interface named by riid
    ''' in ppsObj; the result is an HRESULT.
    ''' </summary>
    <DllImport("olepro32.dll")> _
    Public Shared Function OleLoadPicture(ByVal stm As UCOMIStream, ByVal lSize As Integer, ByVal fRunMode As Boolean, ByRef riid As Guid, ByRef ppsObj As IntPtr) As Integer

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function GetObjectType(ByVal hGDIObject As IntPtr) As Integer

    End Function


    ''' <summary>
    ''' The four CreateEnhMetaFile overloads bind to one export; they differ only in whether the
    ''' file name and the bounds are passed as values or as null pointers.
    ''' </summary>
    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As IntPtr, ByRef rc As RECT, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As String, ByRef rc As RECT, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As String, ByVal rc As IntPtr, ByVal szDesc As IntPtr) As IntPtr

    End Function


    <DllImport("gdi32.dll")> _
    Public Shared Function CreateEnhMetaFile(ByVal hDCRef As IntPtr, ByVal szFileName As IntPtr, ByVal rc As IntPtr, ByVal szDesc As IntPtr) As IntPtr

    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function PlayMetaFile(ByVal hDCRef As IntPtr, ByVal hWMF As IntPtr) As Boolean

    End Function

    <DllImport("gdi32.dll")> _
     Public Shared Function SetViewportExtEx(ByVal hDCRef As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal pOld As IntPtr) As Integer

    End Function

    <DllImport("gdi32.dll")> _
     Public Shared Function CloseEnhMetaFile(ByVal hDC As IntPtr) As IntPtr

    End Function

    ''' <summary>
    ''' Passed IntPtr.Zero, this returns a screen device context, which must be handed back to
    ''' ReleaseDC.
    ''' </summary>
    <DllImport("user32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetDC( _
        ByVal hWnd As IntPtr _
        ) As IntPtr
    End Function

    <DllImport("user32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function ReleaseDC( _
        ByVal hWnd As IntPtr, _
        ByVal hDC As IntPtr _
        ) As IntPtr
    End Function

    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetDeviceCaps( _
        ByVal hDC As IntPtr, _
        ByVal nIndex As Integer _
        ) As Integer

    End Function
    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
     Public Shared Function SetMapMode( _
         ByVal hDC As IntPtr, _
         ByVal nIndex As Integer _
         ) As Integer

    End Function


    ''' <summary>
    ''' A file name of Nothing makes a memory-based copy; the caller owns the new handle and must
    ''' delete it or give it to an owner.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="CopyEnhMetaFileW", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function CopyEnhMetaFile( _
        ByVal hEMF As IntPtr, _
        ByVal szFileName As String _
        ) As IntPtr
    End Function

    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function DeleteEnhMetaFile( _
        ByVal hEMF As IntPtr _
        ) As Boolean
    End Function


    ''' <summary>
    ''' Builds an enhanced metafile from old-style metafile bits; mfp gives the mapping mode and the
    ''' picture size in hundredths of a millimetre.
    ''' </summary>
    <DllImport("gdi32.dll", CallingConvention:=CallingConvention.StdCall, CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SetWinMetaFileBits( _
        ByVal cbBuffer As Int32, _
        ByVal lpbBuffer As IntPtr, _
        ByVal hDCRef As IntPtr, _
        ByRef mfp As METAFILEPICT _
        ) As IntPtr
    End Function

    ''' <summary>
    ''' Explicit offsets keep the 16-bit fields packed as they are stored, so the header is 22 bytes
    ''' and ends where the metafile records begin.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> Public Structure APMHEADER
        <FieldOffset(0)> Public dwKey As Int32
        <FieldOffset(4)> Public hmf As Int16
        <FieldOffset(6)> Public bboxLeft As Int16
        <FieldOffset(8)> Public bboxTop As Int16
        <FieldOffset(10)> Public bboxRight As Int16
        <FieldOffset(12)> Public bboxBottom As Int16
        <FieldOffset(14)> Public wInch As Int16
        <FieldOffset(16)> Public dwReserved As Int32
        <FieldOffset(20)> Public wChecksum As Int16
    End Structure


    <StructLayout(LayoutKind.Explicit)> Public Structure METAFILEPICT
        <FieldOffset(0)> Public mm As Int32
        <FieldOffset(4)> Public xExt As Int32
        <FieldOffset(8)> Public yExt As Int32
        <FieldOffset(12)> Public hWMF As IntPtr
    End Structure

    <StructLayout(LayoutKind.Explicit)> Public Structure RECT
        <FieldOffset(0)> Public nLeft As Int32
        <FieldOffset(4)> Public nTop As Int32
        <FieldOffset(8)> Public nRight As Int32
        <FieldOffset(12)> Public nBottom As Int32
    End Structure


    ''' <summary>
    ''' Only the leading IPicture methods are declared; COM calls them by vtable slot, so their
    ''' order must not change.
    ''' </summary>
    <ComImportAttribute()> _
    <GuidAttribute("7BF80980-BF32-101A-8BBB-00AA00300CAB")> _
    <InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IPicture
        Sub get_Handle(ByRef pHandle As IntPtr)

        Sub get_hPal(ByRef phPal As IntPtr)

        Sub get_Type(ByRef pType As Int16)

        Sub get_Width(ByRef pWidth As Integer)

        Sub get_Height(ByRef pHeight As Integer)

        Sub Render(ByVal hDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cs As Integer, ByVal cy As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal cxSrc As Integer, ByVal cySrc As Integer, ByRef prcBounds As RECT)

    End Interface


    ''' <summary>
    ''' Rebuilds a Windows metafile from the stored bytes, since the handle from OleLoadPicture is
    ''' destroyed with the picture object. The returned Metafile owns hEMF and deletes it when
    ''' disposed.
    ''' </summary>
    Private Shared Function MetafileFromWMFBlob(ByVal blobBytes() As Byte) As System.Drawing.Imaging.Metafile
        Dim rawSize As Integer
        Dim rawDataPtr As IntPtr
        Dim rawDataPtr2 As IntPtr
        Dim hEMF As IntPtr
        Dim header As APMHEADER
        Dim hDC As IntPtr
        Dim mfp As METAFILEPICT

        ' The first 8 bytes of the blob are skipped; the header and the records are the rest.
        rawSize = blobBytes.GetLength(0) - 8
        rawDataPtr = Marshal.AllocCoTaskMem(rawSize)
        Marshal.Copy(blobBytes, 8, rawDataPtr, rawSize)
        header = CType(Marshal.PtrToStructure(rawDataPtr, GetType(APMHEADER)), APMHEADER)
        ' Skips the 22-byte header to reach the metafile records, which is why 22 is also taken
        ' off the size passed below.
        rawDataPtr2 = New IntPtr(rawDataPtr.ToInt32 + 22)
        hDC = GetDC(IntPtr.Zero)
        mfp.mm = MM_ANISOTROPIC
        ' Converts the bounding box from header units to hundredths of a millimetre: with
        ' bboxRight 1440 and wInch 1440, xExt is 2540 * 1440 / 1440 = 2540, one inch.
        mfp.xExt = CInt(((2540 * header.bboxRight)) / header.wInch)
        mfp.yExt = CInt(((2540 * header.bboxBottom)) / header.wInch)

        ' The screen context serves only as the reference device for the conversion, so it is
        ' released straight after.
        hEMF = SetWinMetaFileBits(rawSize - 22, rawDataPtr2, hDC, mfp)
        ReleaseDC(IntPtr.Zero, hDC)
        ' SetWinMetaFileBits has made its own metafile from the buffer, so the buffer can be freed
        ' before the Metafile is built.
        Marshal.FreeCoTaskMem(rawDataPtr)
        Return New System.Drawing.Imaging.Metafile(hEMF, True)
    End Function
    '-----------------------------------------------------------------------------------
    ' PUBLIC INTERFACE METHODS
    '-----------------------------------------------------------------------------------
    Public Shared Function ImageFromBlob(ByVal blobBytes() As Byte) As System.Drawing.Image
        Dim stm As Runtime.InteropServices.UCOMIStream = Nothing
        CreateStreamOnHGlobal(IntPtr.Zero, True, stm)
        ' Writing leaves the position at the end; seeking back to the start (origin 0) lets
        ' OleLoadPicture read the whole picture.
        stm.Write(blobBytes, blobBytes.Length, Nothing)
        Dim pRetIStream As IntPtr = New IntPtr(0)
        stm.Seek(0, 0, pRetIStream)
        Dim hPtr As IntPtr
        Dim igd As New Guid("7BF80980-BF32-101A-8BBB-00AA00300CAB") '// GUID for ipicture
        ' hPtr carries a reference to the picture object that the Finally block gives back.
        Dim hr As Integer = OleLoadPicture(stm, blobBytes.Length, False, igd, hPtr)
        ' The runtime wrapper holds its own reference, so releasing hPtr below does not end the
        ' use of iPictureObj.
        Dim oPictureObj As Object = Marshal.GetObjectForIUnknown(hPtr)
        Dim iPictureObj As IPicture = CType(oPictureObj, IPicture)
        Dim hImage As IntPtr
        iPictureObj.get_Handle(hImage)
        Dim pictureType As Integer = GetObjectType(hImage)
        ' GetObjectType codes: 7 is OBJ_BITMAP, 9 is OBJ_METAFILE and 13 is OBJ_ENHMETAFILE.
        ' Each result is a copy, so the picture object is released whatever the type.
        Try
            Select Case pictureType 'value returns by PictureType
                Case 7
                    ' Image.FromHbitmap builds a GDI+ bitmap from the handle's pixels, so the
                    ' result outlives the picture object.
                    Return Image.FromHbitmap(hImage)
                Case 9
                    ' The original bytes are passed, not hImage, and MetafileFromWMFBlob reads the
                    ' size from their header.
                    Return MetafileFromWMFBlob(blobBytes)

                Case 13

                    ' The picture object destroys hImage when it is released: the Metafile gets a
                    ' copy, which it deletes when it is disposed.
                    Dim mf As New System.Drawing.Imaging.Metafile(CopyEnhMetaFile(hImage, Nothing), True)
                    Return mf

            End Select
        Finally
            Marshal.Release(hPtr)
        End Try
        ' Any other object type gives Nothing, after the picture object has been released.
        Return Nothing
    End Function
End Class
