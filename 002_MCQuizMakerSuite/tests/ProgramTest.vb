Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs the program's code on a home of its own, set up as Sub Main sets it up: the
''' program-wide fields start empty, the folders point into a new temporary folder, and there is a
''' quiz object. Dialogs that the code opens are answered with Answer.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly Projects As String = Path.Combine(Home, "My Quizzes")
    ''' <summary>What the answered dialogs showed: their title, message, labels and boxes.</summary>
    Protected ReadOnly Shown As New List(Of String)
    Private ReadOnly Answering As New List(Of Timer)
    Private ReadOnly PutBack As New List(Of Action)

    Protected Sub New()
        For Each field As FieldInfo In GetType(mdlGlobals).GetFields()
            field.SetValue(Nothing, Nothing)
        Next
        LangChoice = "en"
        LangChoiceInterface = "en"
        UserProjectsFolder = Home & "\My Quizzes"
        UserTempFolder = UserProjectsFolder & "\Resources\Temp"
        CommonApplicationFolder = Home & "\Common"
        CommonFilesFolder = Home & "\Files"
        MCQuizObj = New QuizObject
        CurrentQuizObject = MCQuizObj
        ResourcesManager = Global.MC_Quiz_Maker_Suite.My.Resources.ResourceManager
        Directory.CreateDirectory(Projects)
        ' A dialog that no test answers is closed after a while, so that the test fails, not hangs.
        Dim watchdog As New Timer With {.Interval = 5000}
        AddHandler watchdog.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
        Answering.Add(watchdog)
        watchdog.Start()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Answering.ForEach(Sub(t) t.Dispose())
        PutBack.ForEach(Sub(a) a())
        Directory.Delete(Home, True)
    End Sub

    ''' <summary>The bytes of one of the program's stream resources, as it ships them.</summary>
    Protected Shared Function ResourceBytes(ByVal Name As String) As Byte()
        Using stream As Stream = Global.MC_Quiz_Maker_Suite.My.Resources.ResourceManager.GetStream(Name)
            Dim bytes(CInt(stream.Length) - 1) As Byte
            stream.Read(bytes, 0, bytes.Length)
            Return bytes
        End Using
    End Function

    ''' <summary>
    ''' Registers as the default browser a script that writes its arguments to a log, each in
    ''' brackets, a line a launch; Dispose puts back the command that was there.
    ''' </summary>
    Protected Function RegisterBrowser(Optional ByVal Name As String = "browser.exe") As String
        Dim script As String = Path.Combine(Home, Name)
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$(printf '[%s]' ""$@"")"" >> """ & Path.Combine(Home, "browser.log") & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        SetRegistry("HKEY_CLASSES_ROOT\http\shell\open\command", "", """" & script & """ -- ""%1""")
        Return script
    End Function

    ''' <summary>Sets (or with Nothing removes) a registry value; Dispose puts back what was there.</summary>
    Protected Sub SetRegistry(ByVal KeyName As String, ByVal ValueName As String, ByVal Value As Object)
        Dim found As Object = Registry.GetValue(KeyName, ValueName, Nothing)
        PutBack.Insert(0, Sub() Put(KeyName, ValueName, found))
        Put(KeyName, ValueName, Value)
    End Sub

    Private Shared Sub Put(ByVal KeyName As String, ByVal ValueName As String, ByVal Value As Object)
        If Value IsNot Nothing Then
            Registry.SetValue(KeyName, ValueName, Value)
            Exit Sub
        End If
        Dim root As RegistryKey = If(KeyName.StartsWith("HKEY_CLASSES_ROOT"), Registry.ClassesRoot, Registry.CurrentUser)
        Using key As RegistryKey = root.OpenSubKey(KeyName.Substring(KeyName.IndexOf("\") + 1), True)
            If key IsNot Nothing Then key.DeleteValue(ValueName, False)
        End Using
    End Sub

    ''' <summary>The argument lines the registered browser was started with, in the order they came.</summary>
    Protected Function Launched(Optional ByVal Expected As Integer = 1) As String()
        Dim log As String = Path.Combine(Home, "browser.log")
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        Dim lines As Func(Of String()) = Function() If(File.Exists(log), File.ReadAllLines(log), New String() {})
        While DateTime.Now < until AndAlso lines().Length < Expected
            Threading.Thread.Sleep(100)
        End While
        Return lines()
    End Function

    ''' <summary>
    ''' Answers the dialogs that open from now on, in turn: each new form goes to the next action,
    ''' after what it shows is added to Shown.
    ''' </summary>
    Protected Sub Answer(ByVal ParamArray Actions() As Action(Of Form))
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim count As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso Not seen.Contains(f))
                               If dialog Is Nothing Then Exit Sub
                               seen.Add(dialog)
                               Shown.Add(dialog.Text)
                               Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                               If message IsNot Nothing Then Shown.Add(CStr(message.GetValue(dialog)))
                               Shown.AddRange(All(Of Label)(dialog).Select(Function(l) l.Text))
                               Shown.AddRange(All(Of ComboBox)(dialog).Select(Function(c) c.Text))
                               count += 1
                               If count = Actions.Length Then t.Stop()
                               ' Run from the message queue, not inside Tick, so that a dialog this one opens is answered too.
                               Dim act As Action(Of Form) = Actions(count - 1)
                               dialog.BeginInvoke(New MethodInvoker(Sub() act(dialog)))
                           End Sub
        Answering.Add(t)
        t.Start()
    End Sub

    ''' <summary>Clicks the dialog's button with this text (an ampersand in it is ignored).</summary>
    Protected Shared Function Click(ByVal Text As String) As Action(Of Form)
        Return Sub(dialog) All(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = Text).PerformClick()
    End Function

    ''' <summary>Types the file name into a file dialog and presses its Open or Save button.</summary>
    Protected Shared Function Choose(ByVal FileName As String) As Action(Of Form)
        Return Sub(dialog)
                   All(Of ComboBox)(dialog).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                   All(Of Button)(dialog).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Protected Shared Function All(Of T As Control)(ByVal Parent As Control) As IEnumerable(Of T)
        Return Parent.Controls.OfType(Of T).Concat(Parent.Controls.Cast(Of Control).SelectMany(Function(c) All(Of T)(c)))
    End Function

End Class
