Imports System.IO
Imports System.Drawing.Drawing2D

''' <summary>
''' Serves as a container for the controls that dynamically displays a thumbnail images.
''' </summary>
''' <remarks>
''' A place where many thumbnail controls gets added in order to display images demostrate
''' the power of this thumbnail control. Many more features can be implemented code wise
''' to make it more adequate to your needs.
''' </remarks>
Partial Public Class ThumbnailPanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        SelectedThumb.Filename = ""
        SelectedThumb.FilenameAndPath = ""
        SelectedThumb.Filepath = ""

        ' This matches the 2 px left margin used when a row wraps in AddPicture.
        Position_Left = 2
        Position_Vertical = 0

        CurrentControlCount = 0

        tmrDelay.Interval = 200


    End Sub

#Region " Events "

    Public Structure ThumbInfo
        Dim Filename As String
        Dim Filepath As String
        Dim FilenameAndPath As String
    End Structure

    ''' <summary>
    ''' Is raised once a mouse is clicked over a thumbnail control. A single on this event.
    ''' </summary>
    ''' <param name="Sender">Specifies the sender as a thumbnail control.</param>
    ''' <param name="e">Standard event argument.</param>
    ''' <param name="ThumbnailInfo">Provides information of type "ThumbInfo", about the clicked thumbnail.</param>
    Public Event ThumbnailSingleClick(ByVal Sender As Object, ByVal e As System.EventArgs, ByVal ThumbnailInfo As ThumbInfo)
    ''' <summary>
    ''' Is raised once a mouse is clicked over a thumbnail control. Double click on this event.
    ''' </summary>
    ''' <param name="Sender">Specifies the sender as a thumbnail control.</param>
    ''' <param name="e">Standard event argument.</param>
    ''' <param name="ThumbnailInfo">Provides information of type "ThumbInfo", about the clicked thumbnail.</param>
    Public Event ThumbnailDoubleClick(ByVal Sender As Object, _
                                       ByVal e As System.EventArgs, _
                                       ByVal ThumbnailInfo As ThumbInfo)
    ''' <summary>
    ''' Is raised once a thumbnail control gets added to the thumbnail panel.
    ''' </summary>
    ''' <param name="ThumbnailCount">How many thumbnail controls that have been created.</param>
    Public Event ThumbnailAdded(ByVal ThumbnailCount As Integer)

#End Region

#Region " Declares "

    Private Rows As Integer = 1
    Private Colums As Integer = 1
    Private Position_Left As Integer
    Private Position_Vertical As Integer
    Private ThumbPanWidth As Integer
    Private ThumbPanHeight As Integer
    Private LastThumbClicked As Integer = -1
    Private CurrentControlCount As Integer = 0
    Private eControlLimitReachedExeption As ControlLimitReachedExeption
    Private m_MaximumThumbnail_Count As Integer = 1000
    Private m_SetNoImageNoticeText As String = "There are no images available."


#End Region

    ''' <summary>
    ''' Provides a way to set some text to display when there are no images loaded.
    ''' </summary>
    ''' <value>Type of string</value>
    Public Property SetNoImageNoticeText() As String
        Get
            Return m_SetNoImageNoticeText
        End Get
        Set(ByVal Value As String)
            m_SetNoImageNoticeText = Value
            lblNoImageNotice.Text = m_SetNoImageNoticeText
        End Set
    End Property

#Region " Property Sub Override "

    ' This is the only font Font ever returns. It is set here, not in the constructor, because
    ' layout during InitializeComponent already reads Font.
    Private m_Font As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point)
    Private m_FontDummy As Font

    ''' <summary>Override the standard Font property. It serves as lable Font property.</summary>
    Public Overrides Property Font() As Font
        Get
            Return m_Font
        End Get
        Set(ByVal Value As Font)
            ' The value set is kept aside. The getter always returns the 8 pt font created in the
            ' constructor.
            m_FontDummy = Value
        End Set
    End Property

#End Region

#Region " Properties "

    Public ReadOnly Property ThumbnailCount() As Integer
        Get
            Return CurrentControlCount
        End Get
    End Property

    Public Property MaximumThumbnailCount() As Integer
        Get
            Return m_MaximumThumbnail_Count
        End Get
        Set(ByVal Value As Integer)
            ' Existing tiles are kept. A limit below ThumbnailCount makes the next AddPicture
            ' throw.
            m_MaximumThumbnail_Count = Value
        End Set
    End Property

#End Region

#Region " Variables "

    Public SelectedThumb As ThumbInfo
    Private WithEvents tmrDelay As New Timer
    ''' <summary>
    ''' This is a size in bytes that AddPicture compares against the file length.
    ''' </summary>
    Public MaximumFileSize As Long = 150000

#End Region

#Region " Functions "

    ''' <summary>
    ''' Responsible for adding pictures to the thumbnail panel.
    ''' </summary>
    ''' <param name="Path_and_Filename">Should contain the filepath and the filename of the
    ''' image that is to be displayed as a thumbnail.</param>
    ''' <returns>A boolean value indicating the result of this function.</returns>
    Public Function AddPicture(ByVal Path_and_Filename As String) As Boolean

        Dim FSO As New Scripting.FileSystemObject
        Dim FI As System.IO.FileInfo
        Dim PicBox As Image
        Dim Thumb As Thumbnail

        ' The limit is checked before the file, so a full panel throws even for a missing file.
        ' The exception carries ErrorInfo, ErrorNumber and DateTimeInfo in Data.
        If CurrentControlCount >= m_MaximumThumbnail_Count Then

            eControlLimitReachedExeption = New ControlLimitReachedExeption( _
                        "The limit of possible thumbnails has been reached.")
            Dim EE_ErrorInfo As String = _
                            "According to the maximum control count property the " & _
                            "limit of allowed thumbnail controls has been reached."
            Dim EE_ErrorNumber As Integer = -1206
            Dim EE_DateTimeInfo As DateTime = DateTime.Now
            eControlLimitReachedExeption.Data.Add("ErrorInfo", EE_ErrorInfo)
            eControlLimitReachedExeption.Data.Item("ErrorNumber") = EE_ErrorNumber
            eControlLimitReachedExeption.Data.Item("DateTimeInfo") = EE_DateTimeInfo
            Throw eControlLimitReachedExeption

        ElseIf FSO.FileExists(Path_and_Filename) = False Then

            ' A missing file returns False without raising an error.
            Exit Function

        End If

        FI = My.Computer.FileSystem.GetFileInfo(Path_and_Filename)

        'Exit this sub, if the file size is higher than allowed
        If FI.Length > MaximumFileSize Then Exit Function

        FI = Nothing

        Try
            ' Loading the image only checks that the file decodes, and it is disposed straight
            ' after. A file that fails returns False before any tile is created.
            PicBox = Image.FromFile(Path_and_Filename)
        Catch ex As Exception
            PicBox = Nothing
            AddPicture = False
            Exit Function
        End Try

        PicBox.Dispose()
        PicBox = Nothing

        Thumb = New Thumbnail
        ' The tile takes the panel's font before it is sized, so joining the panel does not rescale it.
        Thumb.Font = Font

        Thumb.Top = Position_Vertical
        Thumb.Left = Position_Left
        Thumb.Width = 120
        Thumb.Height = 120
        ' ThumbIndex is the tile's one-based position in Panel1.Controls. The click handlers
        ' subtract 1 to find it again, so tiles must only be added at the end or cleared all at
        ' once.
        Thumb.ThumbIndex = Panel1.Controls.Count + 1

        AddHandler Thumb.SingleClickEvent, AddressOf ThumbSingleClicked
        AddHandler Thumb.DoubleClickEvent, AddressOf ThumbDoubledClicked

        Panel1.Controls.Add(Thumb)

        'Increase the value controlling the control limit
        CurrentControlCount = CurrentControlCount + 1

        Thumb.Redraw(Path_and_Filename)
        Thumb.Refresh()

        VScrollBar1.Minimum = 0

        VScrollBar1.SmallChange = 2

        ' The next tile wraps when it plus a 4 px margin would pass the control width. At width
        ' 309, lefts 2 and 122 fit, then 242 + 124 = 366 wraps, giving two tiles per row.
        Position_Left = Position_Left + Thumb.Width

        If Position_Left + Thumb.Width + 4 > Me.Width Then
            Position_Vertical = Position_Vertical + Thumb.Height
            Position_Left = 2
            Rows = Rows + 1
        End If

        Thumb = Nothing

        lblNoImageNotice.Visible = False
        lblNoImageNotice.Text = m_SetNoImageNoticeText

        ' All tiles are laid out again, so the position set above is only provisional.
        DoResizeEvent()

        AddPicture = True

        'Raise the event
        RaiseEvent ThumbnailAdded(CurrentControlCount)

    End Function

#End Region

#Region " Event Handlers "

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        'This gets fired every time the user scrolls (by either wheel or by clicking on up or down arrow).

        If e.OldValue > e.NewValue Then
            'Up scroll
            Panel1.Top = e.NewValue * -1
        ElseIf e.OldValue < e.NewValue Then
            'Down scroll
            Panel1.Top = e.NewValue * -1
        End If

    End Sub

    Private Sub ThumbnailPanel_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        'Since the mouse wheel emulates the scroll bar, all the
        'code here is the same as with the scroll bar.

        If VScrollBar1.Visible = False Then
            'Dont bother
            Exit Sub
        End If

        ' The highest value the scroll bar can reach is Maximum - LargeChange + 1. An odd span is
        ' rounded up to that value, the next even number, and an even span is kept, where the
        ' panel's bottom meets the control's. For example, 500 - 391 = 109 gives 110, and
        ' 500 - 392 = 108 stays 108.
        Dim iModulus As Integer = (VScrollBar1.Maximum - VScrollBar1.LargeChange) Mod 2
        Dim iMaximum As Integer
        If iModulus = 1 Then
            iMaximum = VScrollBar1.Maximum - VScrollBar1.LargeChange + 1
        Else
            iMaximum = VScrollBar1.Maximum - VScrollBar1.LargeChange
        End If

        If e.Delta < 0 Then 'Down
            If VScrollBar1.Value <> iMaximum Then
                ' Each wheel notch moves one tile height (120 px). A step that would pass either
                ' end is clamped to that end, and the panel is moved to match the bar.
                If VScrollBar1.Value + 120 >= iMaximum Then
                    VScrollBar1.Value = iMaximum
                    Panel1.Top = VScrollBar1.Value * -1
                Else
                    VScrollBar1.Value += 120
                    Panel1.Top = VScrollBar1.Value * -1
                End If
            End If
        Else 'Up
            If VScrollBar1.Value <> VScrollBar1.Minimum Then
                If VScrollBar1.Value - 120 <= VScrollBar1.Minimum Then
                    VScrollBar1.Value = VScrollBar1.Minimum
                    Panel1.Top = VScrollBar1.Value * -1
                Else
                    VScrollBar1.Value -= 120
                    Panel1.Top = VScrollBar1.Value * -1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every resize restarts the 200 ms timer, so a drag that fires many resizes triggers only one
    ''' layout, 200 ms after the last one.
    ''' </summary>
    Private Sub ThumbnailPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'every time the thumbnail control is resized,
        'the delay timer is restarted to lay out the images again
        tmrDelay.Enabled = False
        tmrDelay.Enabled = True
    End Sub

    Private Sub DoResizeEvent()

        Dim CurrentRow As Integer
        Const ThumbHeigth As Integer = 120
        Const ThumbWidth As Integer = 120
        Dim CurRowCounter As Integer

        'Handle possible errors
        On Error Resume Next

        'Exit this sub, if there are no controls bound on the thumbanil panel
        If Panel1.Controls.Count = 0 Then
            Exit Sub
        End If

        'skip processing, if the window is being minimized
        If Me.ParentForm.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If


        'first go back to top
        Panel1.Top = 0
        VScrollBar1.Value = 0

        ' Dividing with / gives a Double, which is rounded when stored in an Integer. For example,
        ' width 288 gives 278 / 124 = 2.24, so 2 columns, and width 330 gives 320 / 124 = 2.58, so
        ' 3 columns.
        Colums = (Panel1.Width - 10) / (ThumbWidth + 4)


        If Colums = 0 Then Colums = 1
        ' if it was longer, break down to the next smaller integer
        If Colums * ThumbWidth > Panel1.Width Then
            Colums = Colums - 1
        End If

        ThumbPanWidth = Panel1.Width / Colums
        ThumbPanHeight = ThumbPanWidth

        CurrentRow = 0
        CurRowCounter = 0

        Dim i As Integer

        For i = 0 To Panel1.Controls.Count - 1

            'evaluate which control cell the thumbnail control has to appear at
            If CurrentRow >= Colums Then
                CurrentRow = 0
                CurRowCounter = CurRowCounter + 1
            End If

            Panel1.Controls(i).Top = ThumbHeigth * CurRowCounter
            Panel1.Controls(i).Left = ThumbWidth * CurrentRow
            CurrentRow = CurrentRow + 1

            ' Pending window messages are handled while tiles move, so other handlers can run in
            ' the middle of this loop.
            Application.DoEvents()

        Next

        ' This stores the next free cell for AddPicture. A full last row moves the next tile to
        ' the start of a new row.
        If CurrentRow >= Colums Then
            Position_Vertical = ThumbHeigth * (CurRowCounter + 1)
            Position_Left = ThumbWidth * (0)
        Else
            Position_Vertical = ThumbHeigth * (CurRowCounter)
            Position_Left = ThumbWidth * (CurrentRow)
        End If

        ' This turns the zero-based index of the last row into a row count, used for the panel
        ' height plus a 20 px margin.
        CurRowCounter = CurRowCounter + 1

        'get proper number of rows
        Panel1.Height = (ThumbHeigth * CurRowCounter) + 20

        'Put a scroll bar in if the inner panel is higher than the visible area
        If Me.Height > Panel1.Size.Height Then
            'the normal size is used if it is lower than
            VScrollBar1.Visible = False
            Panel1.Width = Me.Width
        Else
            VScrollBar1.Visible = True
            ' 22 px leaves room for the scroll bar, which is 18 px wide and docked right.
            Panel1.Width = Me.Width - 22
        End If
        'get baseline from panel height
        VScrollBar1.Maximum = Panel1.Size.Height
        'one page is equal to the control height
        VScrollBar1.LargeChange = Me.Height


    End Sub

    Private Sub tmrDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick

        ' Stopped first, so no tick comes while DoEvents runs in the layout.
        tmrDelay.Enabled = False
        DoResizeEvent()

        'Stop the timer from ticking any more
        tmrDelay.Enabled = False
    End Sub

#Region " Propagator Events "

    Private Sub ThumbSingleClicked(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal ThumbIndex As Integer)

        Dim ThumbTemp As Thumbnail

        Try
            ' This converts the one-based ThumbIndex back to a zero-based control index.
            ThumbTemp = CType(Panel1.Controls.Item(ThumbIndex - 1), Thumbnail)
            Me.SelectedThumb.Filename = ThumbTemp.Filename
            Me.SelectedThumb.FilenameAndPath = ThumbTemp.FilenameAndPath
            Me.SelectedThumb.Filepath = ThumbTemp.Filepath
        Catch ex As Exception
            ' If the tile lookup fails, the event still fires, with empty strings.
            Me.SelectedThumb.Filename = ""
            Me.SelectedThumb.FilenameAndPath = ""
            Me.SelectedThumb.Filepath = ""
        End Try

        ' Only a different, previously clicked tile has its background reset. -1 means nothing is
        ' selected yet.
        If LastThumbClicked > -1 And LastThumbClicked <> ThumbIndex Then
            Panel1.Controls.Item(LastThumbClicked - 1).BackColor = Color.White
        End If

        LastThumbClicked = ThumbIndex

        ThumbTemp = Nothing

        'Raise the event
        RaiseEvent ThumbnailSingleClick(sender, e, SelectedThumb)

    End Sub

    Private Sub ThumbDoubledClicked(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal ThumbIndex As Integer)

        Dim ThumbTemp As Thumbnail

        Try
            ThumbTemp = CType(Panel1.Controls.Item(ThumbIndex - 1), Thumbnail)
            Me.SelectedThumb.Filename = ThumbTemp.Filename
            Me.SelectedThumb.FilenameAndPath = ThumbTemp.FilenameAndPath
            Me.SelectedThumb.Filepath = ThumbTemp.Filepath
        Catch ex As Exception
            Me.SelectedThumb.Filename = ""
            Me.SelectedThumb.FilenameAndPath = ""
            Me.SelectedThumb.Filepath = ""
        End Try

        If LastThumbClicked > -1 And LastThumbClicked <> ThumbIndex Then
            Panel1.Controls.Item(LastThumbClicked - 1).BackColor = Color.White
        End If

        LastThumbClicked = ThumbIndex

        ThumbTemp = Nothing

        'Raise the event
        RaiseEvent ThumbnailDoubleClick(sender, e, SelectedThumb)

    End Sub

#End Region

#End Region

#Region " Public Functions "

    ''' <summary>Clears all the loaded thumbnails from the panel.</summary>
    ''' <remarks>This function should be called along with the Garbage Collector calls.</remarks>
    Public Sub ClearPanel()

        ' Each tile is disposed, which also takes it out of the panel, and Clear removes the rest.
        For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Panel1.Controls(i).Dispose()
        Next
        Panel1.Controls.Clear()
        CurrentControlCount = 0
        VScrollBar1.Visible = False
        lblNoImageNotice.Visible = True
        lblNoImageNotice.Text = m_SetNoImageNoticeText
        Position_Vertical = 2
        Position_Left = 2
        LastThumbClicked = -1
        Rows = 1
        Colums = 1
        eControlLimitReachedExeption = Nothing
        ' The second collection reclaims objects whose finalizers ran during the wait.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()


    End Sub

#End Region


End Class

<Serializable()> _
Public Class ControlLimitReachedExeption : Inherits ApplicationException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub

    ''' <summary>
    ''' A Serializable exception needs this constructor to be rebuilt when it is deserialized.
    ''' </summary>
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
