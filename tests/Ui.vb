Imports System.Threading
Imports System.Threading.Tasks

''' <summary>
''' Runs the program through its own Main on one thread, as it runs for a user, and lets tests act
''' on that thread: the My.Forms default instances belong to it. Modal boxes are answered from
''' the test's thread while the program's own modal loop waits.
''' </summary>
Public Module Ui
    Private marshal As Control
    Private program As Thread
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>The program's default form instances; use them only inside Run or Begin.</summary>
    Friend ReadOnly Property Forms As Mp3_F_S_M.My.MyProject.MyForms
        Get
            Return Mp3_F_S_M.My.MyProject.Forms
        End Get
    End Property

    Public Sub StartProgram()
        Dim ready As New ManualResetEventSlim
        program = New Thread(Sub()
                                 marshal = New Control
                                 marshal.CreateControl()
                                 Dim handle As IntPtr = marshal.Handle
                                 ready.Set()
                                 GetType(Software).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                 marshal.Dispose()
                             End Sub)
        program.SetApartmentState(ApartmentState.STA)
        program.IsBackground = True
        program.Start()
        ready.Wait()
    End Sub

    ''' <summary>Closes the main window, which ends the program, and lets its windows be finalized while the display is still there.</summary>
    Public Sub StopProgram()
        Run(Sub() Forms.Software.Close())
        program.Join(TimeSpan.FromSeconds(30))
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>Starts an action on the program's thread and returns at once.</summary>
    Public Function Begin(ByVal action As Action) As Task
        Dim done As New TaskCompletionSource(Of Boolean)
        marshal.BeginInvoke(New MethodInvoker(Sub()
                                                  Try
                                                      action()
                                                      done.SetResult(True)
                                                  Catch ex As Exception
                                                      done.SetException(ex)
                                                  End Try
                                              End Sub))
        Return done.Task
    End Function

    ''' <summary>Waits for an action begun with Begin, passing on what it threw.</summary>
    Public Sub Finish(ByVal action As Task)
        If Not action.Wait(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The program's action did not finish")
    End Sub

    Public Sub Run(ByVal action As Action)
        Finish(Begin(action))
    End Sub

    Public Function Run(Of T)(ByVal func As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>Waits until a form of type T is shown and returns it.</summary>
    Public Function WaitFor(Of T As Form)() As T
        Return WaitFor(Function(form) TypeOf form Is T)
    End Function

    Private Function WaitFor(ByVal match As Func(Of Form, Boolean)) As Form
        Dim deadline As Date = Now.AddSeconds(60)
        Do
            Dim found As Form = Run(Function() Application.OpenForms.Cast(Of Form).ToArray().FirstOrDefault(Function(form) form.Visible AndAlso match(form)))
            If found IsNot Nothing Then Return found
            If Now > deadline Then Throw New TimeoutException("No such window was shown; open: " & String.Join(", ", Run(Function() Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & "(" & f.Text & ")").ToArray())))
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Closes a shown form with the result, as its button would, and waits until it is gone.</summary>
    Public Sub Close(ByVal form As Form, ByVal result As DialogResult)
        Run(Sub() form.DialogResult = result)
        Do While Run(Function() Application.OpenForms.Cast(Of Form).Contains(form))
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Answers the next message box and returns its text.</summary>
    Public Function Answer(ByVal result As DialogResult) As String
        Dim box As Form = WaitFor(Function(form) form.GetType().Name = "MessageBoxForm")
        Dim text As String = Run(Function() CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
        Close(box, result)
        Return text
    End Function

    ''' <summary>Answers the open file or folder dialog with the paths, as a user typing them and pressing OK would.</summary>
    Public Sub Pick(ByVal dialog As CommonDialog, ByVal ParamArray paths() As String)
        Dim form As Form = WaitFor(Function(shown) shown.GetType().Name = "DialogForm")
        Run(Sub()
                If TypeOf dialog Is FolderBrowserDialog Then
                    CType(dialog, FolderBrowserDialog).SelectedPath = paths(0)
                Else
                    Dim nameBox As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                    nameBox.Text = String.Join(" ", paths.Select(Function(p) """" & p & """"))
                End If
                form.Controls.OfType(Of Button).First(Function(b) b.Text = "OK" Or b.Text = "Open").PerformClick()
            End Sub)
    End Sub

    ''' <summary>A fresh folder holding copies of the named samples from tests/data.</summary>
    Public Function Samples(ByVal ParamArray names() As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mp3fsm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name As String In names
            File.Copy(Path.Combine(Folder, "data", name), Path.Combine(dir, name))
        Next
        Return dir
    End Function

    ''' <summary>Raises a protected event method of a control, such as OnDragDrop.</summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        Try
            target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {args})
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub
End Module

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>Starts the program once for all tests, as on a first start, and notes what it showed.</summary>
Public Class ProgramFixture
    Implements IDisposable
    Public ReadOnly SplashShown, LanguageAsked As Boolean

    Public Sub New()
        ' Started from its own folder, as the README starts it: some of its paths are relative.
        Environment.CurrentDirectory = Folder
        File.Delete(Path.Combine(Folder, "settings.conf"))
        ' No update server: the silent update check at start-up finds no connection.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        StartProgram()
        SplashShown = WaitFor(Of Splash)() IsNot Nothing
        Dim chooser As Language = WaitFor(Of Language)()
        LanguageAsked = True
        Run(Sub() chooser.but_chooselang.PerformClick())
        Do Until Run(Function() Forms.Software.lb_profiles.Items.Contains("standard"))
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StopProgram()
    End Sub
End Class
