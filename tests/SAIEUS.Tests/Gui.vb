Imports System.Reflection
Imports System.Threading
Imports Xunit.Abstractions
Imports Xunit.Sdk

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main form on a thread of its own, as My.Application does, in a fresh folder
''' that holds the shipped Models and logo, and lets tests act on it there and answer its dialogs.
''' </summary>
Friend Module Gui
    Public Main As Form1
    Public Folder As String

    Public Sub Start()
        If Main IsNot Nothing Then Return
        Folder = Path.Combine(Path.GetTempPath(), "saieus-" & Guid.NewGuid().ToString("N"))
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Models"), Path.Combine(Folder, "Models"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "logomicro.png"), Path.Combine(Folder, "logomicro.png"))
        Settings.MainPath = Folder
        Dim Ready As New ManualResetEvent(False)
        Dim UI As New Thread(Sub()
                                 Main = Global.SAIEUS.My.MyProject.Forms.Form1
                                 AddHandler Main.Shown, Sub() Ready.Set()
                                 Application.Run(Main)
                             End Sub)
        UI.SetApartmentState(ApartmentState.STA)
        UI.IsBackground = True
        UI.Start()
        Ready.WaitOne()
    End Sub

    Private Sub CopyFolder(ByVal Source As String, ByVal Target As String)
        Directory.CreateDirectory(Target)
        For Each F As String In Directory.GetFiles(Source)
            File.Copy(F, Path.Combine(Target, Path.GetFileName(F)))
        Next
        For Each D As String In Directory.GetDirectories(Source)
            CopyFolder(D, Path.Combine(Target, Path.GetFileName(D)))
        Next
    End Sub

    ''' <summary>
    ''' Runs action on the form's thread. Each modal dialog that it opens is handed, in turn, to the
    ''' next answer, which must close it; the texts of the message boxes seen are returned. Answers
    ''' left over are not used.
    ''' </summary>
    Public Function Run(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Pending As IAsyncResult = Main.BeginInvoke(action)
        Dim Answered As New HashSet(Of Form)
        Dim Deadline As Date = Date.Now.AddSeconds(20)
        Dim Next_ As Integer = 0
        While Not Pending.IsCompleted
            Dim Dialog As Form = CType(Main.Invoke(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(
                Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f))), Form)
            If Dialog IsNot Nothing Then
                If Next_ >= answers.Length Then Throw New Exception("Unexpected dialog: " & Dialog.Text & " " & MessageText(Dialog))
                ' Mono's file dialog fills its file view on a thread of its own, and deadlocks when it is
                ' closed before that is done.
                Thread.Sleep(800)
                Dim Text As String = CStr(Main.Invoke(Function() MessageText(Dialog)))
                If Text IsNot Nothing Then Messages.Add(Text)
                Dim Answer As Action(Of Form) = answers(Next_)
                Main.Invoke(Sub() Answer(Dialog))
                Next_ += 1
                Answered.Add(Dialog)
            End If
            If Date.Now > Deadline Then Throw New TimeoutException("The form's thread did not come back; open: " &
                String.Join(", ", CType(Main.Invoke(Function() Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & " " & f.Text & " " & f.Visible & " " & f.Modal).ToArray()), String())))
            Thread.Sleep(50)
        End While
        Main.EndInvoke(Pending)
        Return Messages
    End Function

    ''' <summary>
    ''' Runs action on the form's thread and, while it is held in a loop that shows no form (a
    ''' context menu), runs during there too.
    ''' </summary>
    Public Sub RunWhileHeld(ByVal action As Action, ByVal during As Action)
        Dim Pending As IAsyncResult = Main.BeginInvoke(action)
        Thread.Sleep(300)
        Main.Invoke(during)
        Main.EndInvoke(Pending)
    End Sub

    Public Function Run(Of T)(ByVal query As Func(Of T)) As T
        Return CType(Main.Invoke(query), T)
    End Function

    ''' <summary>
    ''' Message and caption of a message box, or Nothing for another form.
    ''' </summary>
    Private Function MessageText(ByVal Dialog As Form) As String
        Dim Field As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If Field Is Nothing Then Return Nothing
        Return CStr(Field.GetValue(Dialog)) & " | " & Dialog.Text
    End Function

    Public ReadOnly CloseIt As Action(Of Form) = Sub(f) f.Close()

    ''' <summary>
    ''' Answers a file dialog of the form with aPath, as typed into its file name box.
    ''' </summary>
    Public Function ChooseFile(ByVal Dialog As FileDialog, ByVal aPath As String) As Action(Of Form)
        Return Sub(f)
                   Dim Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                   CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dialog), ComboBox).Text = aPath
                   CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Calls a protected method of a control that user input calls, such as OnMouseDown.
    ''' </summary>
    Public Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Arg As Object)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Arg.GetType()}, Nothing).Invoke(Target, {Arg})
    End Sub

    ''' <summary>
    ''' A member that the tests can't reach by name: a private WithEvents control (a property) or a
    ''' field.
    ''' </summary>
    Public Function Field(Of T)(ByVal Target As Object, ByVal Name As String) As T
        Dim Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public
        Dim Prop As PropertyInfo = Target.GetType().GetProperty(Name, Flags)
        Return CType(If(Prop IsNot Nothing, Prop.GetValue(Target), Target.GetType().GetField(Name, Flags).GetValue(Target)), T)
    End Function
End Module

''' <summary>
''' Runs a class's tests in the order of their names, for tests that go through one program session.
''' </summary>
Public Class ByName
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.Name)
    End Function
End Class
