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

    ' The lines that open a deity's paragraph, each checked to read "<Name>, the God of" or "the
    ' Goddess of", and the names they start with.
    Private Shared Function DeityNames(lines() As String) As List(Of String)
        Dim names As New List(Of String)
        For i As Integer = 1 To lines.Length - 1
            If lines(i - 1) = "" AndAlso lines(i).StartsWith(vbTab) Then
                Assert.Matches("^\t[^ ,]+, the (God|Goddess) of \w", lines(i))
                names.Add(lines(i).Substring(1, lines(i).IndexOf(",") - 1))
            End If
        Next
        Return names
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

    <Fact>
    Public Sub GeneratePantheon_FillsTheLockedBoxWithStyledDeities()
        Using form = Start()
            form.GenButton.PerformClick()

            Dim first As String = form.ContentBox.Text
            Assert.Matches("^  Chief Deit(y|ies):", first)
            Assert.Contains(vbCrLf & "  Other Deities:" & vbCrLf, first)
            Dim rtf As String = form.ContentBox.Rtf
            Assert.Matches("\\i Chief Deit(y|ies):\\i0", rtf)
            Assert.Contains("\i Other Deities:\i0", rtf)
            For Each name As String In DeityNames(form.ContentBox.Lines)
                Assert.Contains("\b " & name & "\b0", rtf)
            Next
            Assert.Equal("Generate New Pantheon", form.GenButton.Text)
            Assert.True(form.ContentBox.ReadOnly)

            form.GenButton.PerformClick()
            Assert.NotEqual(first, form.ContentBox.Text)
        End Using
    End Sub

End Class
