' The program's shared state (Statics.TalriRenDB, My.Settings, the forms' default instances)
' is one per process, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: SettleWindowThread>

''' <summary>
''' A fresh folder under the system's temp folder for one test's files.
''' </summary>
Public Module TestFolders
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "TalriRenTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module

''' <summary>
''' An empty collection: no films, favourites, viewed films or renames, as in a new database.
''' </summary>
Friend Module ProgramData
    Friend Sub NewDatabase()
        Statics.TalriRenDB.FilmsTable.Clear()
        Statics.TalriRenDB.Favourits.Clear()
        Statics.TalriRenDB.Viewed.Clear()
        AppForms.Forms.Rename.DsRenamed.RenamedTable.Clear()
    End Sub
End Module

''' <summary>
''' The program's default form instances, as My.Forms gives them inside the program.
''' </summary>
Friend Module AppForms
    Friend ReadOnly Property Forms As TalriRen.My.MyProject.MyForms
        Get
            Return TalriRen.My.MyProject.Forms
        End Get
    End Property
End Module

''' <summary>
''' The program's window thread: its Windows Forms context and the mouse actions on its controls.
''' </summary>
Friend Module WindowThread
    ''' <summary>
    ''' Runs a click as the program's window thread runs it: an Await inside comes back through the
    ''' Windows Forms context (xunit gives test methods a context of its own), or through the
    ''' context given, which passes its steps on to a Windows Forms one.
    ''' </summary>
    Friend Sub OnWindowsFormsContext(ByVal click As Action, Optional ByVal context As Threading.SynchronizationContext = Nothing)
        Dim testContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(If(context, New WindowsFormsSynchronizationContext()))
        Try
            click()
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(testContext)
        End Try
    End Sub

    ''' <summary>
    ''' Raises a control's event the way a mouse action would, through its protected On... method.
    ''' </summary>
    Friend Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                   Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub
End Module

''' <summary>
''' Before each test, the window thread runs its queue until the fades and slides that earlier tests left
''' running (loops that await delays of 5 to 50 ms) have ended: 100 ms without a step. Left running, a
''' step comes back inside a later test method, on the context xunit gives it, and xunit waits for the
''' step's next one after the method has returned, when nothing runs the queue any more: the run hangs.
''' </summary>
Friend Class SettleWindowThreadAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub Before(ByVal methodUnderTest As Reflection.MethodInfo)
        Dim steps As New StepsContext
        OnWindowsFormsContext(Sub()
                                  Do
                                      Application.DoEvents()
                                  Loop While Date.Now < steps.LastStep.AddMilliseconds(100)
                              End Sub, steps)
    End Sub

    ''' <summary>
    ''' The Windows Forms context, noting when a step was last posted to it.
    ''' </summary>
    Private Class StepsContext
        Inherits Threading.SynchronizationContext

        Private ReadOnly _windows As New WindowsFormsSynchronizationContext
        Public LastStep As Date = Date.Now

        Public Overrides Sub Post(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
            LastStep = Date.Now
            _windows.Post(d, state)
        End Sub

        Public Overrides Sub Send(ByVal d As Threading.SendOrPostCallback, ByVal state As Object)
            _windows.Send(d, state)
        End Sub
    End Class
End Class
