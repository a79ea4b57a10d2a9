Imports System.Runtime.InteropServices

''' <summary>
''' Puts an enhanced metafile on the Windows clipboard through user32 and gdi32, where other
''' programs can paste it; Clipboard.SetData cannot hand a metafile to them. The DLLs do not exist
''' under Mono: there Windows Forms' own clipboard keeps the copy, but hands no image to other
''' programs.
''' </summary>
Public Class ClipboardHelperFunctions

    Private Const CF_ENHMETAFILE As Integer = 14

    <DllImport("user32.dll")> _
    Private Shared Function OpenClipboard(ByVal hWndNewOwner As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function EmptyClipboard() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetClipboardData(ByVal uFormat As Integer, ByVal hMem As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function CloseClipboard() As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Private Shared Function CopyEnhMetaFile(ByVal hemfSrc As IntPtr, ByVal hNULL As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll")> _
    Private Shared Function DeleteEnhMetaFile(ByVal hemf As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' The clipboard is owned by the window hWnd. The metafile cannot be used afterwards: its
    ''' handle is taken and deleted. Returns True when the clipboard took the copy, which it then
    ''' owns.
    ''' </summary>
    Public Shared Function PutEnhMetafileOnClipboard(ByVal hWnd As IntPtr, ByVal mf As Imaging.Metafile) As Boolean
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Clipboard.SetDataObject(New DataObject(DataFormats.EnhancedMetafile, mf), True)
            Return True
        End If
        Dim result As Boolean = False
        Dim hEMF As IntPtr = mf.GetHenhmetafile()
        If Not hEMF.Equals(IntPtr.Zero) Then
            Dim hEMF2 As IntPtr = CopyEnhMetaFile(hEMF, IntPtr.Zero)
            If Not hEMF2.Equals(IntPtr.Zero) Then
                If OpenClipboard(hWnd) Then
                    If EmptyClipboard() Then
                        result = SetClipboardData(CF_ENHMETAFILE, hEMF2).Equals(hEMF2)
                    End If
                    CloseClipboard()
                End If
                If Not result Then DeleteEnhMetaFile(hEMF2)
            End If
            DeleteEnhMetaFile(hEMF)
        End If
        Return result
    End Function

End Class
