Imports System.Drawing
Imports System.Drawing.Graphics

''' <summary>
''' A tile with a grey border and a centred thumbnail; NoRepaint in mdlGlobals turns painting off
''' for all tiles at once.
''' </summary>
Friend Class Thumbnail
    Inherits System.Windows.Forms.UserControl
    Public Event SingleClickEvent(ByVal sender As Object, ByVal e As EventArgs, ByVal ThumbIndex As Integer)
    Public Event DoubleClickEvent(ByVal sender As Object, ByVal e As EventArgs, ByVal ThumbIndex As Integer)
    Private ThumbImage As Image
    Private imgWidth As Integer
    Private ThumbPen As Pen
    ''' <summary>
    ''' Stays -1 until the owner sets it; both click events pass it on as is.
    ''' </summary>
    Private m_ThumbIndex As Integer = -1
    Private m_Filename As String
    Private m_Filepath As String
    Private m_FilenameAndPath As String

    Public Property ThumbIndex() As Integer
        Get
            Return m_ThumbIndex
        End Get
        Set(ByVal Value As Integer)
            m_ThumbIndex = Value
        End Set
    End Property

    Public ReadOnly Property Filename() As String
       Get
          Return m_Filename
       End Get

    End Property

    Public ReadOnly Property Filepath() As String
        Get
            Return m_Filepath
        End Get
    End Property

    Public ReadOnly Property FilenameAndPath() As String
       Get
          Return m_FilenameAndPath
       End Get

    End Property

    Public Sub New()
        MyBase.New()

        InitializeComponent()


        'Add any initialization after the InitializeComponent() call
        ThumbPen = New Pen(Color.Gray, 2)


        ' Double buffering with all painting done in WM_PAINT stops flicker; UpdateStyles applies
        ' the new styles straight away.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.DoubleBuffer Or _
                 ControlStyles.UserPaint, True)

        UpdateStyles()

    End Sub

    ''' <summary>
    ''' Image.FromFile throws if the file is missing or is not an image, and that exception leaves
    ''' Redraw.
    ''' </summary>
    Public Sub Redraw(ByVal FileName_With_Path As String)
        '------------------------------------------------------------------------------------
        'Name: Redraw
        'Inputs: File Name with path for the thumb image
        'Note: Creates a ThumbNail Image for the File
        '-------------------------------------------------------------------------------------
        Dim FSO As Scripting.FileSystemObject = New Scripting.FileSystemObject


        ' Must be set before CreateThumbNail, which sizes the picture from it.
        imgWidth = Me.Size.Width - 10


        ' The name fields are set before the file is loaded, so a failed load leaves them naming
        ' the new file.
        m_Filename = FSO.GetFileName(FileName_With_Path)
        m_Filepath = FSO.GetParentFolderName(FileName_With_Path)
        m_FilenameAndPath = FileName_With_Path

        CreateThumbNail(FileName_With_Path)

    End Sub

    Private Sub Thumbnail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' The highlight stays, because nothing in this class resets it.
        Me.BackColor = SystemColors.Highlight


        ' Raise an event to any subscriber  
        RaiseEvent SingleClickEvent(sender, e, m_ThumbIndex)
    End Sub

    Private Sub Thumbnail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' Raise an event to any subscriber  
        RaiseEvent DoubleClickEvent(sender, e, m_ThumbIndex)
    End Sub

    ''' <summary>
    ''' While NoRepaint is True nothing is drawn, not even the border. The border stops one pixel
    ''' short of the right and bottom edges so it stays inside the control.
    ''' </summary>
    Private Sub Thumbnail_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        '------------------------------------------------------------------------------------
        'Name: Thumbnail_Paint  
        'Inputs: MyBase.Paint  
        'Note: When the thumbnail is painted on the form, 
        'either through the redraw method or by force
        'resizing, a rectangle is first drawn and then
        'the image is placed inside the rectangle
        '-------------------------------------------------------------------------------------
        If NoRepaint = True Then Exit Sub

        'The goal here is to read the image file to get the width and height of the
        'actual image. Then depending on that width and height we make the thumbnail image 
        'to fit inside the control.
        e.Graphics.DrawRectangle(ThumbPen, 0, 0, Me.Width - 1, Me.Height - 1)

        ' No image to draw
        If IsNothing(ThumbImage) = True Then Exit Sub


        ' For a 110 by 110 tile and a 100 by 50 thumbnail, the offsets are 5 and 30.
        Dim HorOffset As Integer = (Me.Size.Width - ThumbImage.Width) / 2
        Dim VerOffset As Integer = (Me.Size.Height - ThumbImage.Height) / 2

        'Draw the Image
        e.Graphics.DrawImage(ThumbImage, New Rectangle(HorOffset, _
                                                       VerOffset, ThumbImage.Width, ThumbImage.Height))


    End Sub
    ''' <summary>
    ''' Always returns False, so GetThumbnailImage never aborts.
    ''' </summary>
    Private Function ThumbnailCallback() As Boolean
        '-----------------------------------------------------------------------------------------------------
        'Name: ThumbnailCallback 
        'Note:  This Function is required by the GetThumbnailImage function to abort
        '       the request. Not used here
        '-------------------------------------------------------------------------------------------------------

        Return False


    End Function

    Private Sub CreateThumbNail(ByVal FileName_With_Path As String)
        '-------------------------------------------------------------------------------------------------------
        'Name: CreateThumbNail
        'Inputs: File Name with path to load the image
        'Outputs: Image object ready to be drawn
        'Note: This sub reads from the Image file and creates and image with proper
        'width, height and then resizes it to fit inside the control
        '-------------------------------------------------------------------------------------------------------

        'Code from the MSDN Library web site  
        '(http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpref/html/frlrfsystemdrawingimageclassgetthumbnailimagetopic.asp)
        Dim ImgHeight As Integer
        Dim CtrlWidth, CtrlHeight, FinalHeight As Single
        'This callback returns boolean
        Dim LoadAbort As Image.GetThumbnailImageAbort
        LoadAbort = New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

        Dim ImgWidth_Ratio As Single, ImgHeight_Ratio As Single
        ' Image.FromFile keeps the file locked until the image is disposed, which happens once the
        ' thumbnail exists.
        Dim ImageFile As Image = Nothing

        'Load the Image file to find out it's width and height
        ImageFile = Image.FromFile(FileName_With_Path)

        'Collect the values first
        CtrlWidth = Me.Size.Width
        CtrlHeight = Me.Size.Height

        FinalHeight = imgWidth

        'calculate temporary height for image while retaining ratio 
        Dim tmpHeight As Single = (imgWidth * ImageFile.Height / ImageFile.Width)

        'get x and y ratios 
        ImgWidth_Ratio = CtrlWidth / FinalHeight
        ImgHeight_Ratio = CtrlHeight / tmpHeight

        'Draw the Image with correct sizing ratio.
        Dim tmpWidth As Integer
        ' For a 110 by 110 tile and a 400 by 200 image, imgWidth is 100 and tmpHeight is 50. The
        ' ratios are 1.1 and 2.2, so tmpWidth is 110, which scales to 100, and ImgHeight becomes
        ' 50.
        If ImgWidth_Ratio < ImgHeight_Ratio Then
            tmpWidth = CtrlWidth
        Else
            tmpWidth = FinalHeight * ImgHeight_Ratio
        End If

        'Multiply by width/new width to get new lengths 
        tmpWidth = (tmpWidth * FinalHeight / CtrlWidth)

        ImgHeight = (tmpWidth * ImageFile.Height) / ImageFile.Width

        ' A size that rounds to zero falls back to the image's own dimension, so GetThumbnailImage
        ' is not given a zero size.
        If ImgHeight = 0 Then
            If ImageFile.Width = 0 Then
                ImgHeight = 10
            Else
                ImgHeight = ImageFile.Height
            End If
        End If

        If tmpWidth = 0 Then
            If ImageFile.Width = 0 Then
                tmpWidth = 10
            Else
                tmpWidth = ImageFile.Width
            End If
        End If

        ' On failure ThumbImage keeps its previous value, so the tile shows the old picture or
        ' only the border.
        Try
            ThumbImage = ImageFile.GetThumbnailImage(tmpWidth, ImgHeight, LoadAbort, IntPtr.Zero)
        Catch ex As Exception
        End Try

        'This line is necessary to get rid of the image handles
        ImageFile.Dispose()
        ImageFile = Nothing

        CtrlWidth = Nothing
        CtrlHeight = Nothing
        FinalHeight = Nothing
        tmpHeight = Nothing
        ImgWidth_Ratio = Nothing
        ImgHeight_Ratio = Nothing
        tmpWidth = Nothing
        ImgHeight = Nothing

        'Collect memory  
        GC.Collect()
        ' The second Collect reclaims objects whose finalizers ran during the wait.
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Class
