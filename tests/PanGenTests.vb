<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives PanGen as a user does, one job a test, then the rules that the jobs rest on. Each test
''' works in a temporary folder of its own, which is also the working directory for temp.rtf.
''' </summary>
Public Class PanGenTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly workingDirectory As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = workingDirectory
        Directory.Delete(folder, True)
    End Sub

    ' Creates the form as the program's start does, through My.MyApplication.OnCreateMainForm, and shows it.
    Private Shared Function Start() As PanGen
        Dim app As New Global.PantheonGenerator.My.MyApplication
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form As PanGen = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub Start_ShowsTheTitledWindowWithTheBoxReadOnlyAndEditToolsHidden()
        Using form = Start()
            Assert.Equal("Pantheon Generator", form.Text)
            Assert.True(form.Visible)
            Assert.True(form.ContentBox.ReadOnly)
            Assert.False(form.EditTools.Visible)
        End Using
    End Sub

End Class
