Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Runs a test body (a Shared method of a test class) in an application domain that reads the settings
''' file of the program under test, as that program does; its failure comes back as text (xunit's exceptions do
''' not cross domains).</summary>
Public Class TestDomain
    Public Shared Function Create(name As String, configFile As String) As AppDomain
        Dim folder As String = Path.GetDirectoryName(GetType(TestDomain).Assembly.Location)
        Return AppDomain.CreateDomain(name, Nothing, New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = Path.Combine(folder, configFile)})
    End Function

    ' Every body runs on this one thread, as a program's forms all live on its one UI thread: under Mono, work posted to
    ' a form's thread (BeginInvoke, the WinForms synchronization context) runs only when that thread pumps, and xunit
    ' may run each test on another thread.
    Private Shared ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly UiThread As Threading.Thread = StartUiThread()

    Private Shared Function StartUiThread() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each item In Work.GetConsumingEnumerable()
                                              item()
                                          Next
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Shared Sub Run(domain As AppDomain, owner As Type, body As String)
        domain.SetData("owner", owner.FullName)
        domain.SetData("body", body)
        Dim done As New Threading.ManualResetEventSlim()
        Dim thrown As Exception = Nothing
        Work.Add(Sub()
                     Try
                         domain.DoCallBack(AddressOf RunBody)
                     Catch ex As Exception
                         thrown = ex
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If thrown IsNot Nothing Then Throw thrown
        Dim failure = CStr(domain.GetData("failure"))
        If failure <> "" Then Assert.Fail(failure)
    End Sub

    Private Shared Sub RunBody()
        Dim here As AppDomain = AppDomain.CurrentDomain
        Try
            here.SetData("failure", "")
            GetType(TestDomain).Assembly.GetType(CStr(here.GetData("owner"))).GetMethod(CStr(here.GetData("body")), BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Catch ex As TargetInvocationException
            here.SetData("failure", ex.InnerException.ToString())
        End Try
    End Sub
End Class
