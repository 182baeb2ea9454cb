' The jobs of ThumbnailPanel, driven as a form that hosts it drives it.
Public Class ThumbnailPanelTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own randomly named folder under the temp path, so picture files
    ''' written by one test never collide with another's; Dispose removes it with everything inside.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Host As New Form
    ''' <summary>
    ''' xUnit builds a new class instance for each Fact, so every test starts with an empty panel on
    ''' its own form.
    ''' </summary>
    Private ReadOnly Panel As New ThumbnailPanel

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' With 120-pixel tiles, two fit across 309 pixels, so the third tile wraps to a second row
        ' in the layout tests. Seven tiles make four rows, 480 pixels, which is taller than 392.
        Panel.Size = New Size(309, 392)
        Host.Controls.Add(Panel)
        ' The form is shown so the panel and its tiles have real windows before the tests click,
        ' resize and draw them.
        Host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form also disposes the panel and its tiles before the folder and the
        ' pictures in it are deleted.
        Host.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Colour defaults to Nothing, which for the Color structure is Color.Empty, so IsEmpty picks
    ''' red unless a colour is passed.
    ''' </summary>
    Private Function Picture(ByVal Name As String, Optional ByVal Width As Integer = 40, Optional ByVal Height As Integer = 20, Optional ByVal Colour As Color = Nothing) As String
        Dim file As String = Path.Combine(Folder, Name)
        Using bmp As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(If(Colour.IsEmpty, Color.Red, Colour))
            End Using
            ' PNG is lossless, so the pixel checks can compare exact ARGB values.
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' A click or scroll cannot be raised from outside a control, so this calls its protected On
    ''' method by reflection. NonPublic Or Instance also finds protected methods inherited from
    ''' Control and ScrollBar.
    ''' </summary>
    Private Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' DrawToBitmap renders the tile through its own painting into an image of the tile's size, so
    ''' pixels can be checked without reading the screen.
    ''' </summary>
    Private Shared Function Snapshot(ByVal Tile As Control) As Bitmap
        Dim bmp As New Bitmap(Tile.Width, Tile.Height)
        Tile.DrawToBitmap(bmp, New Rectangle(Point.Empty, Tile.Size))
        Return bmp
    End Function

    <Fact>
    Public Sub AddPicture_AddsATileInRowsAndReportsTheCount()
        Dim counts As New List(Of Integer)
        AddHandler Panel.ThumbnailAdded, Sub(n) counts.Add(n)

        For Each name As String In {"a.png", "b.png", "c.png"}
            Assert.True(Panel.AddPicture(Picture(name)))
        Next

        ' The event reports the running total after each add, not the number just added.
        Assert.Equal({1, 2, 3}, counts)
        Assert.Equal(3, Panel.ThumbnailCount)
        Assert.False(Panel.lblNoImageNotice.Visible)
        Dim tiles As Control.ControlCollection = Panel.Panel1.Controls
        Assert.Equal(New Size(120, 120), tiles(0).Size)
        Assert.Equal({New Point(0, 0), New Point(120, 0), New Point(0, 120)}, {tiles(0).Location, tiles(1).Location, tiles(2).Location})
    End Sub

    <Fact>
    Public Sub AddPicture_RefusesMissingUndecodableAndTooLargeFiles()
        Dim text As String = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(text, "not a picture")

        ' A missing file, a text file that does not decode as an image, and a file over
        ' MaximumFileSize are each refused with False rather than an exception.
        Assert.False(Panel.AddPicture(Path.Combine(Folder, "none.png")))
        Assert.False(Panel.AddPicture(text))
        ' Any PNG that Picture writes is larger than 10 bytes, so big.png is refused on size
        ' alone.
        Panel.MaximumFileSize = 10
        Assert.False(Panel.AddPicture(Picture("big.png")))

        Assert.Equal(0, Panel.ThumbnailCount)
        Assert.Equal(0, Panel.Panel1.Controls.Count)
        Assert.True(Panel.lblNoImageNotice.Visible)
    End Sub

    <Fact>
    Public Sub AddPicture_AtTheLimitThrowsWithItsErrorData()
        Panel.MaximumThumbnailCount = 1
        Panel.AddPicture(Picture("one.png"))

        ' At the limit, AddPicture throws instead of returning False, and the tile already there
        ' stays.
        Dim ex = Assert.Throws(Of ControlLimitReachedExeption)(Function() Panel.AddPicture(Picture("two.png")))

        Assert.Equal(-1206, ex.Data("ErrorNumber"))
        Assert.Contains("limit of allowed thumbnail controls", CStr(ex.Data("ErrorInfo")))
        Assert.IsType(Of DateTime)(ex.Data("DateTimeInfo"))
        Assert.Equal(1, Panel.ThumbnailCount)
    End Sub

    <Fact>
    Public Sub Clicks_ReportTheTileAndMoveTheHighlight()
        Dim first As String = Picture("first.png"), second As String = Picture("second.png")
        Panel.AddPicture(first)
        Panel.AddPicture(second)
        Dim clicked As New List(Of ThumbnailPanel.ThumbInfo), doubled As New List(Of ThumbnailPanel.ThumbInfo)
        AddHandler Panel.ThumbnailSingleClick, Sub(s, e, info) clicked.Add(info)
        AddHandler Panel.ThumbnailDoubleClick, Sub(s, e, info) doubled.Add(info)
        Dim tiles As Control.ControlCollection = Panel.Panel1.Controls

        Raise(tiles(0), "OnClick", EventArgs.Empty)
        Assert.Equal("first.png", clicked(0).Filename)
        ' Filepath is the folder without the file name, and FilenameAndPath is the full path that
        ' AddPicture was given.
        Assert.Equal(Folder, clicked(0).Filepath)
        Assert.Equal(first, clicked(0).FilenameAndPath)
        Assert.Equal(first, Panel.SelectedThumb.FilenameAndPath)
        Assert.Equal(SystemColors.Highlight, tiles(0).BackColor)

        ' The second tile is clicked before it is double-clicked, so the highlight has already
        ' moved when the double click is checked.
        Raise(tiles(1), "OnClick", EventArgs.Empty)
        Raise(tiles(1), "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(second, doubled(0).FilenameAndPath)
        Assert.Equal(second, Panel.SelectedThumb.FilenameAndPath)
        Assert.Equal(SystemColors.Highlight, tiles(1).BackColor)
        Assert.Equal(Color.White, tiles(0).BackColor)
    End Sub

    <Fact>
    Public Sub ClearPanel_RemovesTheTilesAndShowsTheNotice()
        Panel.SetNoImageNoticeText = "Nothing here"
        Panel.AddPicture(Picture("a.png"))
        Panel.AddPicture(Picture("b.png"))
        Dim tile As Control = Panel.Panel1.Controls(0)

        Panel.ClearPanel()

        Assert.True(tile.IsDisposed)

        Assert.Equal(0, Panel.ThumbnailCount)
        Assert.Equal(0, Panel.Panel1.Controls.Count)
        Assert.True(Panel.lblNoImageNotice.Visible)
        Assert.Equal("Nothing here", Panel.lblNoImageNotice.Text)
        ' After ClearPanel the count is back to zero, so even a limit of one accepts a new
        ' picture.
        Panel.MaximumThumbnailCount = 1
        Assert.True(Panel.AddPicture(Picture("c.png")))
    End Sub

    <Fact>
    Public Sub Resize_RelaysTheTilesIntoTheColumnsThatFitAfterTheDelay()
        For Each name As String In {"a.png", "b.png", "c.png"}
            Panel.AddPicture(Picture(name))
        Next
        Dim last As Control = Panel.Panel1.Controls(2)

        Panel.Width = 420
        ' Straight after the resize the layout is unchanged; the tiles move only after the delay.
        Assert.Equal(New Point(0, 120), last.Location)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(600)
        ' DoEvents processes pending window messages on this thread, so the panel's delayed
        ' relayout can run during the wait. At 420 pixels three columns fit, moving the third tile
        ' to (240, 0).
        While DateTime.Now < until
            Application.DoEvents()
        End While

        Assert.Equal(New Point(240, 0), last.Location)
    End Sub

    <Fact>
    Public Sub TallRows_BringTheScrollBar_WhichWithTheWheelMovesTheTiles()
        For i As Integer = 1 To 7
            Panel.AddPicture(Picture(i & ".png"))
        Next
        Assert.True(Panel.VScrollBar1.Visible)

        ' A scroll to value 50 moves the tile panel up by 50 pixels.
        Raise(Panel.VScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 0, 50))
        Assert.Equal(-50, Panel.Panel1.Top)
        ' A wheel delta of -120 scrolls to the bottom, where the tile panel's bottom edge meets
        ' the panel's; +120 scrolls back to the top.
        Raise(Panel, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
        Assert.Equal(-(Panel.Panel1.Height - Panel.Height), Panel.Panel1.Top)
        Raise(Panel, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal(0, Panel.Panel1.Top)
    End Sub

    <Fact>
    Public Sub Tile_DrawsItsBorderAndThePictureScaledToFitAndCentred_UnlessNoRePaint()
        Panel.AddPicture(Picture("wide.png", 400, 200, Color.Red))
        Panel.AddPicture(Picture("tall.png", 50, 100, Color.Blue))
        Dim wide As Bitmap = Snapshot(Panel.Panel1.Controls(0)), tall As Bitmap = Snapshot(Panel.Panel1.Controls(1))

        ' The tile's corner pixel is its gray border.
        Assert.Equal(Color.Gray.ToArgb, wide.GetPixel(0, 0).ToArgb)
        ' 400 x 200 becomes 110 x 55 at (5, 32); 50 x 100 becomes 55 x 110 at (32, 5).
        Assert.Equal({Color.Red.ToArgb, Color.Red.ToArgb, Color.White.ToArgb}, {wide.GetPixel(6, 60).ToArgb, wide.GetPixel(60, 33).ToArgb, wide.GetPixel(60, 30).ToArgb})
        Assert.Equal({Color.Blue.ToArgb, Color.Blue.ToArgb, Color.White.ToArgb}, {tall.GetPixel(60, 6).ToArgb, tall.GetPixel(33, 60).ToArgb, tall.GetPixel(30, 60).ToArgb})

        Dim settings As New Settings
        ' NoRePaint(True) makes the tiles draw plain white. The Finally turns it off again even
        ' when an assertion fails.
        settings.NoRePaint(True)
        Try
            Dim blank As Bitmap = Snapshot(Panel.Panel1.Controls(0))
            Assert.Equal({Color.White.ToArgb, Color.White.ToArgb}, {blank.GetPixel(0, 0).ToArgb, blank.GetPixel(60, 60).ToArgb})
        Finally
            settings.NoRePaint(False)
        End Try
    End Sub

End Class
