Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' The Windows clipboard functions that DataControl calls to paste an enhanced metafile
''' (clipboard format 14).
''' </summary>
Public Class ClipboardAPI

    <DllImport("user32.dll")> _
    Public Shared Function OpenClipboard(ByVal hWndNewOwner As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function IsClipboardFormatAvailable(ByVal wFormat As Integer) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function GetClipboardData(ByVal wFormat As Integer) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Public Shared Function CloseClipboard() As Boolean
    End Function
End Class

''' <summary>
''' Copies enhanced metafiles to and from the Windows clipboard, where .NET's Clipboard does not
''' carry them.
''' </summary>
Public Class ClipboardMetafileHelper

    Private Const CF_ENHMETAFILE As Integer = 14

    <DllImport("user32.dll")> _
    Private Shared Function EmptyClipboard() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetClipboardData(ByVal uFormat As Integer, ByVal hMem As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Puts a copy of the metafile on the clipboard, which then owns the copy; the metafile passed
    ''' in is consumed.
    ''' </summary>
    Public Shared Function PutEnhMetafileOnClipboard(ByVal hWnd As IntPtr, ByVal mf As Metafile) As Boolean
        Dim bResult As Boolean = False
        Dim hEMF As IntPtr = mf.GetHenhmetafile()
        If Not hEMF.Equals(IntPtr.Zero) Then
            Dim hEMF2 As IntPtr = DBHelper.CopyEnhMetaFile(hEMF, Nothing)
            If Not hEMF2.Equals(IntPtr.Zero) AndAlso ClipboardAPI.OpenClipboard(hWnd) Then
                If EmptyClipboard() Then
                    bResult = SetClipboardData(CF_ENHMETAFILE, hEMF2).Equals(hEMF2)
                End If
                ClipboardAPI.CloseClipboard()
            End If
            DBHelper.DeleteEnhMetaFile(hEMF)
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Returns a copy of the enhanced metafile on the clipboard, or Nothing when there is none.
    ''' </summary>
    Public Shared Function GetEnhMetaFileFromClipboard(ByVal hWnd As IntPtr) As Metafile
        Dim mf As Metafile = Nothing
        If ClipboardAPI.OpenClipboard(hWnd) Then
            ' The clipboard is closed again whatever happens once it is open.
            Try
                If ClipboardAPI.IsClipboardFormatAvailable(CF_ENHMETAFILE) Then
                    Dim hEMF As IntPtr = DBHelper.CopyEnhMetaFile(ClipboardAPI.GetClipboardData(CF_ENHMETAFILE), Nothing)
                    mf = New Metafile(hEMF, True)
                End If
            Finally
                ClipboardAPI.CloseClipboard()
            End Try
        End If
        Return mf
    End Function
End Class
