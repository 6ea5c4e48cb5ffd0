' The program's shared state (Statics.TalriRenDB, My.Settings, the forms' default instances)
' is one per process, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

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
    ''' Windows Forms context (xunit gives test methods a context of its own).
    ''' </summary>
    Friend Sub OnWindowsFormsContext(ByVal click As Action)
        Dim testContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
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
