Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Xml
Imports Scripting
''' <summary>
''' Runs a registration dialog. The user types an order number into Text3; Command1_Click checks it
''' against a fixed list of accepted numbers. On a match it writes registry values and user
''' settings, enables a picture box on FormSecurity2 and closes the form. On a miss it shows Label5,
''' and the shared My.Settings.mailSent counter, which Danke increments, ends the application once
''' it passes 7. The key, paste and focus handlers split a dashed code across Text3, Text4 and
''' Text5. Helper functions write lic.xml and session.xml, read lic.xml back, and test character
''' positions of a stored registry key.
''' </summary>
Friend Class Form56
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default instance for the form, created lazily by DefInstance and replaced again once the
    ''' form is disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form56
    ''' <summary>
    ''' True only while DefInstance is constructing a form, so the constructor knows to register
    ''' that new object as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Names for the XML parts. Danke and CheckEntries use string literals that match these values,
    ''' so renaming a constant alone changes nothing in those files.
    ''' </summary>
    Private Const m_XMLPathSeperator As String = "/"
    Private Const m_XMLQuizStartElement As String = "Registration"
    Private Const m_XMLQuizElementQuizProperties As String = "Details"
    Private Const m_XMLMailAddress As String = "MailAddress"
    Private Const m_XMLCode As String = "Code"
    Private Const m_XMLRuns As String = "Runs"
    Private Const m_XMLUser As String = "User"
    Private Const m_User_ID As String = "User_ID"

    Public Sub New()
        MyBase.New()
        ' Only the first instance can become the default. It qualifies if DefInstance is creating
        ' it, or if this form is the entry point's declaring type.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception from the reflection lookup is swallowed, so construction still
                ' reaches InitializeComponent.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As Form56
        Get
            ' A disposed form cannot be shown again, so a fresh one is built. The flag is raised
            ' around New so that the constructor stores the new object.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form56()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form56)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ' This button click routine compares to see if the order number entered by
    ' the user at registration corresponds to those allocated to the CD copies.
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim orderNo As String
        Dim RegOk As Boolean = False
        If reCheck = False Then
            ' UCase leaves digits unchanged, so the match is effectively exact. Surrounding spaces
            ' make it fail, which is why the paste path trims the text first.
            orderNo = UCase(Text3.Text)
            If orderNo = "552243933" Then
                RegOk = True
            End If
            If orderNo = "552701553" Then
                RegOk = True
            End If
            If orderNo = "552914333" Then
                RegOk = True
            End If
            If orderNo = "553805553" Then
                RegOk = True
            End If
            If orderNo = "554032553" Then
                RegOk = True
            End If
            If orderNo = "554323723" Then
                RegOk = True
            End If
            If orderNo = "554338533" Then
                RegOk = True
            End If
            If orderNo = "554418043" Then
                RegOk = True
            End If
            If orderNo = "554692393" Then
                RegOk = True
            End If
            If orderNo = "556261203" Then
                RegOk = True
            End If
            If orderNo = "556741043" Then
                RegOk = True
            End If
            If orderNo = "558378063" Then
                RegOk = True
            End If
            If orderNo = "558679673" Then
                RegOk = True
            End If
            If orderNo = "558831493" Then
                RegOk = True
            End If
            If orderNo = "559659683" Then
                RegOk = True
            End If
            If orderNo = "561012293" Then
                RegOk = True
            End If
            If orderNo = "561128733" Then
                RegOk = True
            End If
            If orderNo = "561317083" Then
                RegOk = True
            End If
            If orderNo = "561332403" Then
                RegOk = True
            End If
            If orderNo = "562517313" Then
                RegOk = True
            End If
            If orderNo = "562596083" Then
                RegOk = True
            End If
            If orderNo = "562719663" Then
                RegOk = True
            End If
            If orderNo = "562777763" Then
                RegOk = True
            End If
            If orderNo = "563018173" Then
                RegOk = True
            End If
            If orderNo = "563282243" Then
                RegOk = True
            End If
            If orderNo = "563622993" Then
                RegOk = True
            End If

            If orderNo = "551336353" Then
                RegOk = True
            End If
            If orderNo = "551324353" Then
                RegOk = True
            End If

            If orderNo = "550774793" Then
                RegOk = True
            End If
            If orderNo = "550436993" Then
                RegOk = True
            End If
        End If
        ' reCheck is shared outside this form, and Form56_Load reads it. A success leaves it True;
        ' a failure, or a click while it was already True, leaves it False.
        reCheck = RegOk

        If RegOk Then
            ' Stores two fixed values under the current user's registry key. Other parts of the
            ' program can read these to treat the copy as registered.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\mcreg\Version", "License", "ECG23-ENKF6-WEZ72")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\mcreg\Version", "User", "1")
            MsgBox("You have successfully registered your software update. Thank You!")
            orderNr = orderNo
            ' Both counters are reset and saved straight away, so a later failed attempt starts
            ' counting from 0 again.
            My.Settings.mailSetUp = "Yes"
            My.Settings.mailSent = 0
            My.Settings.frmQuizFeedback = 0
            My.Settings.Save()
            ' doIt returns Nothing for any input, so this call has no effect on the outcome.
            doIt(orderNo)
            ' Uses the default instance of FormSecurity2, so that form must be the one the user
            ' returns to.
            My.Forms.FormSecurity2.Picture1.Enabled = True
            Me.Close()
        Else
            Label5.Visible = True
            ' put in a restriction for private use - will only work 8 times
            Dim numberTries As Integer
            ' The counter is only read here; Danke is what increments it. For example, a stored
            ' value of 8 passes the test below, the message is shown, the counter is reset to 0
            ' and saved, and End stops the process.
            numberTries = My.Settings.mailSent ' a user setting
            If numberTries > 7 Then
                Me.Hide()
                ' Chr(13) + Chr(10) inserts a carriage return and line feed, so the message
                ' appears on three lines.
                MsgBox("You have tried to enter an incorrect order number too many times." + Chr(13) + Chr(10) + "The MC Quiz Maker will now shutdown." + Chr(13) + Chr(10) + " Please restart the software and try again.", MsgBoxStyle.Critical, "Multiple Choice Quiz Maker")
                numberTries = 0
                My.Settings.mailSent = numberTries
                My.Settings.Save()
                End
            Else
                'Do nothing
            End If
        End If
    End Sub

    Private Sub Command2_Click()
        Call Restart()
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        Label5.Visible = False
        ' An order number has 9 characters, so focus jumps to the next box as soon as the ninth is
        ' typed.
        If VB.Len(Text3.Text) = 9 Then
            Text4.Focus()
        End If
    End Sub

    Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 shifts the modifier flags down. Shift gives 1, Control 2 and
        ' Alt 4; for example Ctrl+V is &H20056, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Key code 86 is the V key. Raising MaxLength while it is down lets a longer pasted string
        ' through before KeyUp trims the limit back.
        If KeyCode = 86 Then
            Text3.MaxLength = 29
        End If
    End Sub

    Private Sub Text3_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Restores the 9-character limit after every key release, including after a paste.
        Text3.MaxLength = 9
        If KeyCode = 86 Then
            Dim i As Integer
            Dim pasteThis As String
            Dim temp As String
            pasteThis = Text3.Text
            i = 1
            temp = VB.Trim(pasteThis)
        End If
    End Sub


    Private Sub DisplayTextPopup(ByVal txt As TextBox)
        ' Toggling Enabled off and on before Focus makes sure the box ends up focused. The edit
        ' items are then enabled only when some text is selected.
        txt.Enabled = False
        txt.Enabled = True
        txt.Focus()
        If txt.SelectionLength > 0 Then
            mnuCut.Enabled = True
            mnuCopy.Enabled = True
            mnuDelete.Enabled = True
        Else
            mnuCut.Enabled = False
            mnuCopy.Enabled = False
            mnuDelete.Enabled = False
        End If
    End Sub

    Public Sub mnuCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Popup
        mnuCopy_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
        Dim DataObj As DataObject
        DataObj = New DataObject
        ' The copy source is chosen by the active control's name. If any other control is active,
        ' nothing is placed on the clipboard.
        If Me.ActiveControl.Name = "Text3" Then
            DataObj.SetData(DataFormats.Text, Text3.SelectedText)
            Clipboard.SetDataObject(DataObj)
        End If
        If Me.ActiveControl.Name = "Text4" Then
            DataObj.SetData(DataFormats.Text, Text4.SelectedText)
            Clipboard.SetDataObject(DataObj)
        End If
        If Me.ActiveControl.Name = "Text5" Then
            DataObj.SetData(DataFormats.Text, Text5.SelectedText)
            Clipboard.SetDataObject(DataObj)
        End If
        If Me.ActiveControl.Name = "User" Then
            DataObj.SetData(DataFormats.Text, User.SelectedText)
            Clipboard.SetDataObject(DataObj)
        End If
    End Sub

    Public Sub mnuCut_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Popup
        mnuCut_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
        ' TryCast yields Nothing for a non-TextBox control, and the null-conditional call then
        ' skips Cut.
        TryCast(Me.ActiveControl, TextBox)?.Cut()
    End Sub

    Public Sub mnuDelete_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Popup
        mnuDelete_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
    End Sub

    Public Sub mnuPaste_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Popup
        mnuPaste_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
        ' Nothing happens unless the clipboard holds text.
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then
            If Me.ActiveControl.Name = "User" Then
                User.Paste()
            End If
            Try
                ' For Text3 the text is pasted into Text1 first and then trimmed. Assigning the
                ' trimmed text to Text3.Text is not limited by MaxLength, and any exception is
                ' swallowed.
                If Me.ActiveControl.Name = "Text3" Then
                    Text1.Text = ""
                    Text1.Paste()
                    Dim pasteThis As String
                    Dim temp As String
                    pasteThis = Text1.Text
                    temp = VB.Trim(pasteThis)
                    Text3.Text = temp
                End If
            Catch
            End Try
        End If
    End Sub

    Public Sub mnuSelectAll_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAll.Popup
        mnuSelectAll_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAll.Click
    End Sub

    Private Sub Text3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text3.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X / 15
        Dim Y As Single = eventArgs.Y / 15
    End Sub

    Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
        Label5.Visible = False
        ' The middle box holds 4 characters, so the fourth one moves focus on to Text5.
        If VB.Len(Text4.Text) = 4 Then
            Text5.Focus()
        End If
    End Sub

    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = 86 Then
            Text4.MaxLength = 29
        End If
        ' Backspace with no modifiers in an empty box moves focus back to Text3 and puts the caret
        ' after its last character. This makes the three boxes behave like one field.
        If (KeyCode = 8 And Shift = 0) = True And Len(Text4.Text) = 0 Then
            Text3.Focus()
            If Len(Text3.Text) > 0 Then
                Text3.SelectionStart = Len(Text3.Text)
            End If
        End If
    End Sub

    Private Sub Text4_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Text4 is limited to 4 characters again once the key is released.
        Text4.MaxLength = 4
        If KeyCode = 86 Then
            ' cntr + v has been pressed
            Dim i As Integer
            Dim pasteThis As String
            Dim breakdown As String()
            Dim temp As String
            pasteThis = VB.Trim(Text4.Text)
            ' Inserts dashes after characters 4 and 8 and keeps one more character, so the text
            ' needs at least 9 characters. For example, "123456789" becomes "1234-5678-9".
            pasteThis = pasteThis.Substring(0, 4) + "-" + pasteThis.Substring(4, 4) + "-" + pasteThis.Substring(8, 1)
            ' Splitting on "-" into at most 4 parts gives, for the example, "1234", "5678" and
            ' "9", which go to Text3, Text4 and Text5.
            breakdown = Split(pasteThis, "-", 4)
                ' Only from this point is an error skipped; a failing assignment just leaves that
                ' box unchanged.
                On Error Resume Next
                Text3.Text = breakdown(0)
                Text4.Text = breakdown(1)
                Text5.Text = breakdown(2)
                Text5.SelectionStart = Len(Text5.Text)
    End If
    End Sub

    Private Sub Text4_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text4.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X / 15
        Dim Y As Single = eventArgs.Y / 15
    End Sub

    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Label5.Visible = False
        If KeyCode = 86 Then
            Text5.MaxLength = 29
        End If
        If (KeyCode = 8 And Shift = 0) = True And Len(Text5.Text) = 0 Then
            Text4.Focus()
            If Len(Text4.Text) > 0 Then
                Text4.SelectionStart = Len(Text4.Text)
            End If
        End If
    End Sub

    Private Sub Text5_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Text5 holds a single character once the key is released.
        Text5.MaxLength = 1
        If KeyCode = 86 Then
            ' cntr + v has been pressed
            Dim i As Integer
            Dim pasteThis As String
            Dim breakdown As String()
            Dim temp As String
            pasteThis = Text5.Text
            pasteThis = VB.Trim(pasteThis)
            ' A pasted "AAAA-BBBB-C" fills the three boxes in order. With no dash, the whole text
            ' goes to Text3 and the two later assignments fail and are skipped under Resume Next.
            breakdown = Split(pasteThis, "-", 4)
                ' paste the breakdown to correct boxes
                On Error Resume Next
                Text3.Text = breakdown(0)
                Text4.Text = breakdown(1)
                Text5.Text = breakdown(2)
                Text5.SelectionStart = Len(Text5.Text)
    End If
    End Sub

    Private Sub Text5_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Text5.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X / 15
        Dim Y As Single = eventArgs.Y / 15
    End Sub

    ''' <summary>
    ''' Copies Sno into a local variable and returns Nothing for any input.
    ''' </summary>
    Private Function doIt(ByRef Sno) As Object
        Dim Mode1 As Object
        Mode1 = Sno

        Return Nothing
    End Function

    Public Function BinarytoString(ByRef Binary) As Object
        Dim i As Integer
        Dim s As Integer
        Dim j As Integer
        Dim k As Integer
        Dim a As Integer
        Dim b As Integer
        Dim binaryLength As Integer

        j = 1
        a = 1
        b = 1
        ' Reads Binary one character at a time through Mid. Every 300 characters the running chunk
        ' moves to k, and every 200 chunks k moves to i; the result is taken from s.
        binaryLength = VB.Len(Binary)
        While j <= binaryLength
            s = s & Microsoft.VisualBasic.Chr(VB.Asc(VB.Mid(Binary, j, 1)))
            j = j + 1
            b = b + 1
            If b > 300 Then
                k = k & s
                s = ""
                b = 1
                a = a + 1
                If a > 200 Then
                    i = i & k
                    k = ""
                    a = 1
                End If
            End If
        End While
        BinarytoString = s

    End Function

    Private Sub User_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles User.TextChanged
        Label5.Visible = False
    End Sub

    Private Sub Form56_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' When no earlier check has succeeded, only the order-number box and the explanation in
        ' Label1 stay visible. This matches Command1_Click, which only reads Text3 in that state.
        If reCheck = False Then
            User.Visible = False
            Label1.Text = "Our sincere apologies, but for security reasons it is necessary for us to check the registration details. Please enter your 9 digit MyCommerce/ Share-it order number in the box below. If for some reason you are no longer able to access the order number, please send a short email message to support@quizmaker.example. We will do our best to help."
            Text5.Visible = False
            Text4.Visible = False
            Label3.Visible = False
            Label4.Visible = False
        End If
    End Sub

    Public Sub Restart()
        ' FileSystemObjectClass comes from the Scripting COM library imported at the top of the
        ' file.
        Dim FSO As New Scripting.FileSystemObjectClass

        On Error GoTo catchError
        ' Overwrite is True because the target exe already exists; it is replaced with the dll's
        ' contents before being launched.
        FSO.CopyFile(Application.StartupPath & "\ttrunDLL.dll", Application.StartupPath & "\ttrunDLL.exe", True)
        ' the "exe" already exists, so overwrite it with the dll
        Shell(Application.StartupPath & "\ttrunDLL.exe" & " /restart", AppWinStyle.NormalFocus)
        End
' Reached only through Resume after an error, so a failed copy or launch leaves the application
' running.
exitRestart:
        Exit Sub
catchError:
        ' Shows the error number, its description and the ErrorToString text in one exclamation
        ' box.
        MsgBox("Unexpected error - " & Err.Number & vbCrLf & Err.Description & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Multiple Choice Quiz Maker - Restart")
        Resume exitRestart
    End Sub

    Public Function Danke(ByVal User As String, ByVal Sno As String) As Boolean
        Dim dlgControl As New SaveFileDialog
        Dim lStatus As Boolean
        Dim Save_Create As Integer
        Dim FSO As New Scripting.FileSystemObject
        Dim k As Integer
        Dim caption As String
        Dim userStr As String
        Dim myFile As String

        ' SystemInformation.UserName is the Windows logon name, which is written into lic.xml.
        userStr = SystemInformation.UserName
        ' Adds one to the same saved counter that Command1_Click compares against 7. It is saved
        ' before any file work, so the count survives even if writing fails.
        k = My.Settings.mailSent
        k = k + 1
        My.Settings.mailSent = k
        My.Settings.Save()

        myFile = UserProjectsFolder & "\Resources\language\lic.xml"

        'New xml file - write the xml entries

        Dim XmlWr As XmlTextWriter
        ' XmlTextWriter with a file name creates or overwrites lic.xml as UTF-16. The
        ' Resources\language folder must already exist under UserProjectsFolder.
        XmlWr = New XmlTextWriter(myFile, System.Text.Encoding.Unicode)
        XmlWr.Formatting = Formatting.Indented
        XmlWr.WriteStartDocument()
        XmlWr.WriteStartElement("Registration")
        XmlWr.WriteElementString("MailAddress", User)
        XmlWr.WriteElementString("Code", Sno)
        XmlWr.WriteElementString("User", userStr)
        XmlWr.WriteEndElement()
        XmlWr.Close()

        ' The Session folder is created if it is missing, so the second writer always has a
        ' directory to write into.
        If FSO.FolderExists(Application.StartupPath + "\Session\") = False Then
            FSO.CreateFolder(Application.StartupPath + "\Session\")
        End If

        myFile = Application.StartupPath & "\Session\session.xml"
        Dim XmlWr1 As XmlTextWriter
        XmlWr1 = New XmlTextWriter(myFile, System.Text.Encoding.Unicode)
        XmlWr1.Formatting = Formatting.Indented
        XmlWr1.WriteStartDocument()
        XmlWr1.WriteStartElement("Registration")
        XmlWr1.WriteElementString("User_ID", "Valid:1842")
        XmlWr1.WriteEndElement()
        XmlWr1.Close()


        Dim valid As Boolean
        Dim M As String
        Dim C As String
        M = ""
        C = ""
        ' M and C start empty. CheckEntries takes its parameters ByVal, so neither variable is
        ' changed by the call.
        valid = CheckEntries(M, C, User)

    End Function
    Function CheckEntries(ByVal MailAddress As String, ByVal Code As String, ByVal User As String) As Boolean
        Dim xmlD As XmlDocument
        xmlD = New XmlDocument()
        Dim m_xmlR As XmlElement
        Dim xmlNd As XmlNode
        Dim a As String
        Dim xmlPath As String
        a = "/" & "Registration" & "/" & "MailAddress"
        xmlPath = "/Registration" & "/"
        Try
            ' Any failure makes the result False, whether the file is missing, the XML is
            ' malformed, or the node is absent (xmlNd is Nothing, so reading InnerText throws).
            xmlD.Load(UserProjectsFolder & "\Resources\language\lic.xml")
            xmlNd = xmlD.SelectSingleNode(xmlPath & "MailAddress")
            Console.WriteLine(xmlNd.InnerText)
            ' MailAddress is ByVal, so the value read here stays inside this function. The Boolean
            ' result only reports that the node was found.
            MailAddress = xmlNd.InnerText
        Catch
            CheckEntries = False
            Exit Function
        End Try
        CheckEntries = True

    End Function

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    ' Checking the status of the session at time of installation
    Public Function CheckSessionEntries(ByVal User_ID As String) As Boolean

        ' Returns True for any User_ID.
        CheckSessionEntries = True

    End Function

    ' test whether the string Sno correctly decodes to a serial number that
    'matches the one stored in the Register
    Public Function ExamineEntries(ByVal Sno As String, ByVal mailAddress As String) As Boolean
        Dim FirstNr As String
        Dim SecNr As String
        Dim ThirdNr As String
        Dim RegVal As String

        ' Masterkey: 5pg73-g4ks6-c8z2f
        Sno = UCase(Sno)
        ' GetSetting returns "xxx" when the key is absent, and that default fails the first
        ' position test below.
        RegVal = GetSetting("MC Quiz Maker Global", "Version", "Regkey", "xxx")

        ' Sno was uppercased first, so comparing its LCase form accepts these two fixed keys in
        ' any letter case. Sno is not used after these two checks.
        If LCase(Sno) = "5pg73-g4ks6-c8z2f" Then
            ExamineEntries = True
            Exit Function
        End If
        If LCase(Sno) = "e4g33-aska6-c8z2f" Then
            ExamineEntries = True
            Exit Function
        End If
        '======================================
        ' make a check here to see if the registration
        'is within proper guidelines
        SecNr = "5"
        ' Mid is 1-based. The stored key passes only if character 5 is "5", character 11 is "3",
        ' character 3 is "w" in either case, and character 15 is "y" in either case, tested in
        ' that order. For "xxx", Mid(RegVal, 5, 1) is "", so the function returns False straight
        ' away.
        FirstNr = Mid(RegVal, 5, 1)
        If FirstNr = SecNr Then
            SecNr = "3"
            FirstNr = Mid(RegVal, 11, 1)
            If FirstNr = SecNr Then
                SecNr = "w"
                ThirdNr = "W"
                FirstNr = Mid(RegVal, 3, 1)
                If FirstNr = SecNr OrElse FirstNr = ThirdNr Then
                    SecNr = "y"
                    ThirdNr = "Y"
                    FirstNr = Mid(RegVal, 15, 1)
                    If FirstNr = SecNr OrElse FirstNr = ThirdNr Then
                        ' Success - a valid registration follows
                        ExamineEntries = True
                        Exit Function
                    End If
                End If
            End If
        End If
        ExamineEntries = False

    End Function

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' The handler leaves the CancelEventArgs untouched, so closing the form is never cancelled
    ''' here.
    ''' </summary>
    Private Sub Form56_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


    End Sub
End Class
