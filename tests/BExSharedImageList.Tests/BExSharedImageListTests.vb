''' <summary>
''' Tests through the shared class itself. Its state is shared by every test in a run, and loading
''' a file grows both lists, so each test holds in any order.
''' </summary>
Public Class BExSharedImageListTests

    ''' <summary>
    ''' Number of BExImage members; the tests use it as the boundary between built-in pictures, at
    ''' indices below it, and pictures loaded from files, at indices from it on.
    ''' </summary>
    Private Shared ReadOnly MemberCount As Integer = [Enum].GetValues(GetType(BExSharedImageList.BExImage)).Length

    ''' <summary>
    ''' Writes a 16x16 PNG filled with one color and returns the same path, so a caller can pass the
    ''' result straight on.
    ''' </summary>
    Private Shared Function WritePicture(ByVal iPath As String, ByVal iColor As Color) As String
        Using lBmp As New Bitmap(16, 16)
            Using lGraphics As Graphics = Graphics.FromImage(lBmp)
                lGraphics.Clear(iColor)
            End Using
            ' Saving comes after the Graphics is disposed, once the fill has been drawn into the
            ' bitmap.
            lBmp.Save(iPath, Imaging.ImageFormat.Png)
        End Using
        Return iPath
    End Function

    <Fact>
    Public Sub ImageListsHoldOnePicturePerMemberInEnumOrder()
        Assert.Equal(New Size(16, 16), BExSharedImageList.SmallImageList.ImageSize)
        Assert.Equal(New Size(32, 32), BExSharedImageList.LargeImageList.ImageSize)
        ' Entries past the members are pictures loaded from files by other tests.
        Dim lCount As Integer = BExSharedImageList.SmallImageList.Images.Count
        ' Counts entries past the built-in members that report a file name. If other tests loaded
        ' two files, lCount must be MemberCount + 2, and both entries must have a name.
        Dim lLoaded As Integer = 0
        For i As Integer = MemberCount To lCount - 1
            If BExSharedImageList.FileName(i) IsNot Nothing Then lLoaded += 1
        Next
        Assert.Equal(MemberCount + lLoaded, lCount)
        Assert.Equal(lCount, BExSharedImageList.LargeImageList.Images.Count)
        For Each lMember As BExSharedImageList.BExImage In [Enum].GetValues(GetType(BExSharedImageList.BExImage))
            ' Only the centre pixel is compared. The large list is checked just for its 32x32
            ' size.
            Dim lExpected As Color = CType(BExSharedImageList.Image(lMember), Bitmap).GetPixel(8, 8)
            Assert.Equal(lExpected.ToArgb, CType(BExSharedImageList.SmallImageList.Images(CInt(lMember)), Bitmap).GetPixel(8, 8).ToArgb)
            Assert.Equal(New Size(32, 32), BExSharedImageList.LargeImageList.Images(CInt(lMember)).Size)
        Next
    End Sub

    <Fact>
    Public Sub PictureAndResourceNameAreFoundByEnumAndIndex()
        Assert.Equal("OT_QUERY.bmp", BExSharedImageList.FileName(BExSharedImageList.BExImage.OT_QUERY))
        Assert.Equal("OT_QUERY.bmp", BExSharedImageList.FileName(CInt(BExSharedImageList.BExImage.OT_QUERY)))
        Assert.Equal("OT_DUMMY.bmp", BExSharedImageList.FileName(0))
        Assert.Equal("TLB_STD_NEW.bmp", BExSharedImageList.FileName(BExSharedImageList.BExImage.XLA_NEW))
        Assert.Equal("CMD_RENAME.gif", BExSharedImageList.FileName(BExSharedImageList.BExImage.XLA_RENAME))
        Assert.Equal(New Size(16, 16), BExSharedImageList.Image(BExSharedImageList.BExImage.WAD_ABSENCE).Size)
        Assert.Equal(New Size(16, 16), BExSharedImageList.Image(CInt(BExSharedImageList.BExImage.OT_QUERY)).Size)
        Dim lExpected As New MemoryStream, lActual As New MemoryStream
        ' The picture is read straight from the manifest resource named like its file, so
        ' ImageStream must yield exactly these bytes.
        GetType(BExSharedImageList).Assembly.GetManifestResourceStream("OT_QUERY.bmp").CopyTo(lExpected)
        BExSharedImageList.ImageStream(BExSharedImageList.BExImage.OT_QUERY).CopyTo(lActual)
        Assert.Equal(lExpected.ToArray, lActual.ToArray)
        ' An index outside the list gives Nothing rather than an exception.
        Assert.Null(BExSharedImageList.FileName(-1))
    End Sub

    <Fact>
    Public Sub ImageIndexFindsBuiltInNamesAndMissesUnknownOnes()
        Dim lFound As Boolean
        Assert.Equal(CInt(BExSharedImageList.BExImage.OT_QUERY), BExSharedImageList.ImageIndex("OT_QUERY.bmp", lFound))
        Assert.True(lFound)
        ' An unknown name reports not found and falls back to index 0, the OT_DUMMY picture.
        Assert.Equal(0, BExSharedImageList.ImageIndex("NO_SUCH_NAME.bmp", lFound))
        Assert.False(lFound)
        Dim lCount As Integer = BExSharedImageList.SmallImageList.Images.Count
        ' A built-in name is resolved to its member index without loading a file, so neither list
        ' grows.
        Assert.Equal(CInt(BExSharedImageList.BExImage.OT_QUERY), BExSharedImageList.ImageListIndexOrLoadFromFile("OT_QUERY.bmp"))
        Assert.Equal(lCount, BExSharedImageList.SmallImageList.Images.Count)
        Assert.Equal(lCount, BExSharedImageList.LargeImageList.Images.Count)
    End Sub

    <Fact>
    Public Sub EveryCursorMemberHasACursor()
        For Each lCursor As BExSharedImageList.BExCursor In [Enum].GetValues(GetType(BExSharedImageList.BExCursor))
            Assert.NotNull(BExSharedImageList.Cursor(lCursor))
        Next
    End Sub

    ''' <summary>
    ''' Checks three things. In rows 12 to 15, columns 1 to 14 must hold the new color, and columns
    ''' 0 and 15 must be fully transparent. Row 0 must still match the original picture.
    ''' </summary>
    Private Shared Sub AssertRepainted(ByVal iIndex As Integer, ByVal iColor As Color)
        Dim lBmp As Bitmap = BExSharedImageList.Image2BitmapByIndex(iIndex)
        Dim lOriginal As Bitmap = CType(BExSharedImageList.Image(iIndex), Bitmap)
        For i As Integer = 12 To 15
            For j As Integer = 1 To 14
                Assert.Equal(iColor.ToArgb, lBmp.GetPixel(j, i).ToArgb)
            Next
            Assert.Equal(0, lBmp.GetPixel(0, i).A)
            Assert.Equal(0, lBmp.GetPixel(15, i).A)
        Next
        For j As Integer = 0 To 15
            Assert.Equal(lOriginal.GetPixel(j, 0).ToArgb, lBmp.GetPixel(j, 0).ToArgb)
        Next
    End Sub

    <Fact>
    Public Sub RepaintColorRecolorsTheLastFourRowsOfTheSmallPicture()
        BExSharedImageList.RepaintColor(BExSharedImageList.BExImage.SM_ERROR, Color.Red)
        AssertRepainted(CInt(BExSharedImageList.BExImage.SM_ERROR), Color.Red)
        ' The integer overload is checked too, with a second picture and color.
        BExSharedImageList.RepaintColor(CInt(BExSharedImageList.BExImage.SM_WARNING), Color.Blue)
        AssertRepainted(CInt(BExSharedImageList.BExImage.SM_WARNING), Color.Blue)
    End Sub

    <Fact>
    Public Sub ConversionsGiveAnIconOfThePictureSize()
        Dim lImage As Image = BExSharedImageList.Image(BExSharedImageList.BExImage.OT_FOLDER)
        ' Both conversions, with and without a color argument, must give an icon the size of the
        ' picture.
        Assert.Equal(lImage.Size, BExSharedImageList.Image2Icon(lImage).Size)
        Assert.Equal(lImage.Size, BExSharedImageList.Image2Icon(lImage, Color.White).Size)
        Assert.Equal(lImage.Size, BExSharedImageList.Bitmap2Icon(New Bitmap(lImage)).Size)
        Assert.Equal(lImage.Size, BExSharedImageList.Bitmap2Icon(New Bitmap(lImage), Color.White).Size)
    End Sub

    <Fact>
    Public Sub PicturesFromFilesAndBwurnsAreLoadedOnce()
        ' A fresh GUID name keeps this file from matching anything already loaded into the shared
        ' lists.
        Dim lPath As String = WritePicture(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".png"), Color.Green)
        Dim lCount As Integer = BExSharedImageList.SmallImageList.Images.Count
        ' A new file takes the next free index, which equals the count before loading. Both lists
        ' grow by one.
        Dim lIndex As Integer = BExSharedImageList.ImageListIndexOrLoadFromFile(lPath)
        Assert.Equal(lCount, lIndex)
        Assert.Equal(lCount + 1, BExSharedImageList.SmallImageList.Images.Count)
        Assert.Equal(lCount + 1, BExSharedImageList.LargeImageList.Images.Count)
        Assert.Equal(lPath, BExSharedImageList.FileName(lIndex))
        ' Loading the same path again returns the stored index and adds nothing.
        Assert.Equal(lIndex, BExSharedImageList.ImageListIndexOrLoadFromFile(lPath))
        Assert.Equal(lCount + 1, BExSharedImageList.SmallImageList.Images.Count)

        Dim lName As String = Guid.NewGuid().ToString() & ".png"
        WritePicture(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lName), Color.Yellow)
        ' The bwurn is resolved against the program folder. It gets lCount + 1 because the temp
        ' file above took lCount.
        lIndex = BExSharedImageList.ImageListIndexOrLoadFromFile("bwurn:" & lName)
        Assert.Equal(lCount + 1, lIndex)
        Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lName), BExSharedImageList.FileName(lIndex))
        ' The prefix is matched in any case, so "BWURN:" finds the entry that "bwurn:" created.
        Assert.Equal(lIndex, BExSharedImageList.ImageListIndexOrLoadFromFile("BWURN:" & lName))
        Assert.Equal(lCount + 2, BExSharedImageList.LargeImageList.Images.Count)

        ' A file that does not exist yields the fallback index 0, and neither list grows.
        Assert.Equal(0, BExSharedImageList.ImageListIndexOrLoadFromFile(Path.Combine(Path.GetTempPath(), "missing.png")))
        Assert.Equal(lCount + 2, BExSharedImageList.SmallImageList.Images.Count)
    End Sub

End Class
