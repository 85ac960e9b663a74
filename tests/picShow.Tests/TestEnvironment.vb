''' <summary>
''' What the licence tests share: a registry of the test run's own (MONO_REGISTRY_PATH, set before
''' the first registry call), a registry key, an application folder and a SystemRoot for each
''' test, and the removal of the OEM markers a test's trial activation writes.
''' </summary>
Friend Class TestEnvironment
    Implements IDisposable

    Private Shared ReadOnly sRoot As String = Path.Combine(Path.GetTempPath(), "picShowTests" & Process.GetCurrentProcess.Id)

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(sRoot, "registry"))
    End Sub

    Public ReadOnly RegPath As String = "SOFTWARE\picShowTests\" & Guid.NewGuid.ToString("N")
    Public ReadOnly AppPath As String = Path.Combine(sRoot, Guid.NewGuid.ToString("N"), "app")

    Private ReadOnly bHadOEM As Boolean = Directory.Exists(CommonOEM.Replace("\", "/"))

    Public Sub New()
        Directory.CreateDirectory(AppPath)
        Directory.CreateDirectory(Path.Combine(AppPath, "..", "Windows"))
        Environment.SetEnvironmentVariable("SystemRoot", Path.GetFullPath(Path.Combine(AppPath, "..", "Windows")))
    End Sub

    ''' <summary>The marker folders the registration dialogs read and write.</summary>
    Public Shared ReadOnly Property CommonOEM As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\OEM"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim sOEM As String = CommonOEM.Replace("\", "/")
        If Not bHadOEM AndAlso Directory.Exists(sOEM) Then Directory.Delete(sOEM, True)
        Directory.Delete(Path.Combine(AppPath, ".."), True)
    End Sub
End Class
