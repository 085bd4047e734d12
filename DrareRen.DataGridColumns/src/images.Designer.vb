Imports System.IO
Imports System.Drawing

Namespace DrareRen.DataGridColumns
Public Class images
    Public gif As Byte()
    Public gifE As Byte()
    Public gif1622 As Byte()
    Public gif2322 As Byte()
    Public gif1625 As Byte()
    Public gif776 As Byte()
    Public gif225 As Byte()
    Public gif179 As Byte()
    Public g145 As Byte()
    Public g179 As Byte()
    Public g255 As Byte()
    Public gEnd As Byte()
    Public gif0 As Byte()
    Public gif1 As Byte()
    Public gif2 As Byte()
    Public gifC0 As Byte()
    Public gifC1 As Byte()
    Public gifO0 As Byte()
    Public gifO1 As Byte()
    Public empty As Byte()
    Public empty0 As Byte()
    Public empty1 As Byte()
    Public checked0 As Byte()
    Public checked1 As Byte()
    Public ReplGif As Byte()
    Public gifCut As Byte()
    Public gifCut0 As Byte()
    Public gifCut1 As Byte()
    Public gifCopy As Byte()
    Public gifCopy0 As Byte()
    Public gifCopy1 As Byte()
    Public gifPaste As Byte()
    Public gifPaste0 As Byte()
    Public gifPaste1 As Byte()
    Public gifUndo As Byte()
    Public gifUndo0 As Byte()
    Public gifUndo1 As Byte()
    Public gifFind As Byte()
    Public gifFind0 As Byte()
    Public gifFind1 As Byte()
    Public gifReplace As Byte()
    Public gifReplace0 As Byte()
    Public gifReplace1 As Byte()
    '=============================================e
    Public gifFont As Byte()
    Public gifFont0 As Byte()
    Public gifFont1 As Byte()

    '=============================================s
    Function StringImage(ByVal ImgByte As Byte()) As Drawing.Image
        Try
            StringImage = Image.FromStream(New MemoryStream(ImgByte))
        Catch ex As Exception
            StringImage = Nothing
        End Try
    End Function
End Class
End Namespace
