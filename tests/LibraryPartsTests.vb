Imports System.IO

''' <summary>
''' Jobs L7 and L10: the notice form and the toolbar images.
''' </summary>
Public Class LibraryPartsTests

    <Fact>
    Public Sub NoticeNamesTheProgramAndTheMsconfigPath()
        ' curAppName is set before Show, and the label is expected to contain it.
        Using notice As New frmVistaEvaluation With {.curAppName = "Ledger"}
            notice.Show()
            Application.DoEvents()

            Assert.Contains("Due to this situation Ledger can work in Demo Mode only.", notice.Controls.Find("Label1", False)(0).Text)
            ' The expected path joins Environment.SystemDirectory and "msconfig.exe" with a
            ' backslash.
            Assert.Equal(Environment.SystemDirectory & "\msconfig.exe", notice.Controls.Find("TextBox1", False)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub StringImageReadsGoodBytesAndGivesNothingForBad()
        ' A 3x2 bitmap saved as GIF gives readable bytes. Three arbitrary bytes and images.gifCut
        ' are each expected to give Nothing instead of an image.
        Dim gif As New MemoryStream
        Using bmp As New Bitmap(3, 2)
            bmp.Save(gif, Imaging.ImageFormat.Gif)
        End Using
        Dim images As New images

        Assert.Equal(New Size(3, 2), images.StringImage(gif.ToArray()).Size)
        Assert.Null(images.StringImage({1, 2, 3}))
        Assert.Null(images.StringImage(images.gifCut))
    End Sub

End Class
