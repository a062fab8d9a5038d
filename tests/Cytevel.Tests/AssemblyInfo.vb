' FrmMain, Config and the rotation table are shared by the whole program, and WinForms is not
' thread-safe, so no two tests may run at the same time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: SettleFinalizers>

''' <summary>
''' Mono's libgdiplus keeps its font caches without a lock, so fonts freed on the finalizer thread
''' while a test makes fonts can corrupt them and crash the test host: each test starts with the
''' finalizers of the tests before it run.
''' </summary>
Public Class SettleFinalizersAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub Before(ByVal methodUnderTest As Reflection.MethodInfo)
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
