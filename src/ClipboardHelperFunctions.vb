Imports System.Drawing.Imaging

Public Class ClipboardHelperFunctions
    ''' <summary>
    ''' Puts the metafile on the clipboard so that it pastes into another program. Mono's X11
    ''' clipboard hands other programs only text and bitmaps, and a Metafile set on it throws when
    ''' it is served (no EMF codec for its BinaryFormatter); there is no Windows clipboard call
    ''' here. So the metafile is drawn at its own size onto a bitmap, and that goes on the
    ''' clipboard.
    ''' </summary>
    Public Shared Function PutEnhMetafileOnClipboard(ByVal hWnd As IntPtr, ByVal mf As Metafile) As Boolean
        Dim bmp As New Bitmap(mf.Width, mf.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.DrawImage(mf, 0, 0, mf.Width, mf.Height)
        End Using
        Clipboard.SetDataObject(New DataObject(DataFormats.Bitmap, bmp), True)
        Return True
    End Function
End Class
