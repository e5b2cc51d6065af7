<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives PanGen as a user does, one job a test, then the rules that the jobs rest on. Each test
''' works in a temporary folder of its own, which is also the working directory.
''' </summary>
Public Class PanGenTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Each test gets a new folder with a random name under the temp path, because xUnit builds a
    ''' new instance of the class for every test; Dispose removes it with all its contents.
    ''' </summary>
    Private ReadOnly workingDirectory As String = Environment.CurrentDirectory
    ''' <summary>
    ''' temp.rtf sits in the shared temp folder rather than in the test's own folder, so Dispose
    ''' deletes it separately. Because every test uses this one path and the process-wide current
    ''' directory, parallel runs are turned off for the assembly.
    ''' </summary>
    Private ReadOnly printed As String = Path.Combine(Path.GetTempPath(), "temp.rtf")

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The runner's directory is restored first, so the folder is no longer the current
        ' directory when it is deleted.
        Environment.CurrentDirectory = workingDirectory
        Directory.Delete(folder, True)
        ' File.Delete does nothing when the file is absent, so tests that never print leave
        ' nothing to clean up.
        File.Delete(printed)
    End Sub

    ' Creates the form as the program's start does, through My.MyApplication.OnCreateMainForm, and shows it.
    Private Shared Function Start() As PanGen
        Dim app As New Global.PantheonGenerator.My.MyApplication
        ' OnCreateMainForm and MainForm are non-public instance members, so reflection is needed
        ' to reach them. The invoke sets MainForm, and the next line reads it back.
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim form As PanGen = app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        form.Show()
        Return form
    End Function

    ' Raises a control's Click as the mouse does; unlike PerformClick it also reaches labels and hidden buttons.
    Private Shared Sub Click(control As Control)
        ' OnClick is protected, so it is called through reflection. An exception thrown by a
        ' handler therefore comes back wrapped in TargetInvocationException, which is what the
        ' web-link test checks for.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' Answers, in turn, each modal dialog that the next click opens, from a timer, since the click
    ' blocks until they close.
    Private Shared Sub Answer(ParamArray answers() As Action(Of Form))
        Dim answered As New List(Of Form)
        ' A Windows Forms timer raises Tick from the message loop that the open modal dialog runs,
        ' so it keeps firing while the click that opened the dialog is still blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    ' Each tick answers at most one new visible modal form, then leaves through
                    ' Exit For. A form already in answered is skipped, so a dialog that is slow to
                    ' close is never answered twice.
                    If dialog.Modal AndAlso dialog.Visible AndAlso Not answered.Contains(dialog) Then
                        answered.Add(dialog)
                        ' The timer stops before the last answer runs. With two answers, one tick
                        ' answers the first dialog with answers(0), and a later tick answers the
                        ' second with answers(1) and stops.
                        If answered.Count = answers.Length Then timer.Stop()
                        answers(answered.Count - 1)(dialog)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ' The lines that open a deity's paragraph, each checked to read "<Name>, the God of" or "the
    ' Goddess of", and the names they start with. The lines come from Text: Mono's
    ' TextBoxBase.Lines now and then throws ArgumentOutOfRangeException after restyling.
    Private Shared Function DeityNames(lines() As String) As List(Of String)
        Dim names As New List(Of String)
        For i As Integer = 1 To lines.Length - 1
            ' The loop starts at 1 because every check also reads the line before it.
            If lines(i - 1) = "" AndAlso lines(i).StartsWith(vbTab) Then
                Assert.Matches("^\t[^ ,]+, the (God|Goddess) of \w", lines(i))
                ' The name is the text between the tab and the first comma. For a tab followed by
                ' "Ash, the God of war", IndexOf gives 4, so Substring(1, 3) returns "Ash".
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

            ' The first text is kept so it can be compared with the second generation at the end.
            Dim first As String = form.ContentBox.Text
            Assert.Matches("^  Chief Deit(y|ies):", first)
            Assert.Contains(vbCrLf & "  Other Deities:" & vbCrLf, first)
            Dim rtf As String = form.ContentBox.Rtf
            ' Matches takes a regex, so each RTF backslash is doubled here; Contains takes its
            ' text literally.
            Assert.Matches("\\i Chief Deit(y|ies):\\i0", rtf)
            Assert.Contains("\i Other Deities:\i0", rtf)
            For Each name As String In DeityNames(form.ContentBox.Text.Split({vbCrLf}, StringSplitOptions.None))
                Assert.Contains("\b " & name & "\b0", rtf)
            Next
            Assert.Equal("Generate New Pantheon", form.GenButton.Text)
            Assert.True(form.ContentBox.ReadOnly)

            form.GenButton.PerformClick()
            ' This expects two generations in a row never to produce the same text.
            Assert.NotEqual(first, form.ContentBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveToFile_WritesTheBoxAsRtfWhereTheDialogSays()
        Using form = Start()
            form.GenButton.PerformClick()
            Dim file As String = Path.Combine(folder, "pantheon.rtf")
            ' The dialog opens with this name already filled in, so accepting it saves into the
            ' test folder.
            form.SaveFileDialog1.FileName = file
            ' The save dialog is accepted, and the second dialog it leads to is answered No.
            Answer(Sub(dialog) dialog.AcceptButton.PerformClick(), Sub(openFile) openFile.DialogResult = DialogResult.No)

            form.SaveButton.PerformClick()

            Assert.Equal(form.ContentBox.Rtf, IO.File.ReadAllText(file))
        End Using
    End Sub

    <Fact>
    Public Sub SaveToFile_Cancelled_WritesNothing()
        Using form = Start()
            form.SaveFileDialog1.FileName = Path.Combine(folder, "pantheon.rtf")
            Answer(Sub(dialog) dialog.DialogResult = DialogResult.Cancel)

            form.SaveButton.PerformClick()

            ' Only one dialog opens here. An empty folder afterwards shows that cancelling wrote
            ' nothing.
            Assert.Empty(Directory.GetFiles(folder))
        End Using
    End Sub

    <Fact>
    Public Sub EditResults_UnlocksTheBoxAndShowsTheEditTools()
        Using form = Start()
            form.EditButton.PerformClick()

            Assert.False(form.ContentBox.ReadOnly)
            Assert.True(form.EditTools.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub FormatButtons_StyleTheSelectionOnlyAfterEditResults()
        Using form = Start()
            form.ContentBox.Text = "Ash Birch Cedar"
            ' Selects "Birch".
            form.ContentBox.Select(4, 5)
            ' The edit tools are still hidden, so Click goes through OnClick; PerformClick does
            ' nothing on a button that is not visible.
            Click(form.BoldBtn)
            Click(form.ItalBtn)
            Assert.Equal(FontStyle.Regular, form.ContentBox.SelectionFont.Style)

            form.EditButton.PerformClick()
            form.BoldBtn.PerformClick()
            Assert.Equal(FontStyle.Bold, form.ContentBox.SelectionFont.Style)
            form.ItalBtn.PerformClick()
            ' Italic replaces Bold rather than adding to it, so each button sets the whole style.
            Assert.Equal(FontStyle.Italic, form.ContentBox.SelectionFont.Style)
            form.UnformatBtn.PerformClick()
            Assert.Equal(FontStyle.Regular, form.ContentBox.SelectionFont.Style)
            Assert.Equal(10, form.ContentBox.SelectionFont.Size)
        End Using
    End Sub

    <Fact>
    Public Sub PrintResults_WritesTempRtfOnlyWhenConfirmed()
        Using form = Start()
            ' Deleting the file first keeps a leftover from an earlier run from passing the check.
            File.Delete(printed)
            form.GenButton.PerformClick()
            Answer(Sub(confirm) confirm.DialogResult = DialogResult.Cancel)
            form.PrintBtn.PerformClick()
            Assert.False(File.Exists(printed))

            ' Under Mono the hand-off to the shell's print verb fails (the README's host limit).
            Answer(Sub(confirm) confirm.DialogResult = DialogResult.OK)
            Assert.Throws(Of Win32Exception)(Sub() form.PrintBtn.PerformClick())
            ' The file is written before the shell hand-off throws, so its contents can still be
            ' checked after the exception.
            Assert.Equal(form.ContentBox.Rtf, File.ReadAllText(printed))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindow_RemovesTempRtf()
        Using form = Start()
            ' An empty file is enough to show that closing removes it.
            File.WriteAllText(printed, "")

            form.Close()

            Assert.False(File.Exists(printed))
        End Using
    End Sub

    <Fact>
    Public Sub WebLinks_HandTheirAddressesToTheShell()
        Using form = Start()
            ' Under Mono Process.Start of a URL fails (the README's host limit).
            For Each link As Label In {form.linklbl, form.Label2}
                ' Click invokes through reflection, so the Win32Exception arrives as the inner
                ' exception.
                Dim thrown = Assert.Throws(Of TargetInvocationException)(Sub() Click(link))
                Assert.IsType(Of Win32Exception)(thrown.InnerException)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GenPantheon_HeaderAgreesWithTheNumberOfChiefs()
        Using form = Start()
            Dim counts As New HashSet(Of Integer)
            ' The loop generates up to 40 times and stops early once both a single chief and two
            ' chiefs have appeared.
            For attempt As Integer = 1 To 40
                form.genPantheon()
                Dim lines() As String = form.ContentBox.Text.Split({vbCrLf}, StringSplitOptions.None)
                ' Chiefs are the deity lines before "  Other Deities:". If that line were missing,
                ' IndexOf would return -1, Take would return nothing, and the count would be 0.
                Dim chiefs As Integer = DeityNames(lines.Take(Array.IndexOf(lines, "  Other Deities:")).ToArray()).Count
                Assert.Equal(If(chiefs = 1, "  Chief Deity:", "  Chief Deities:"), lines(0))
                counts.Add(chiefs)
                If counts.Count = 2 Then Exit For
            Next
            ' The set must be exactly {1, 2}, so any other chief count seen before the exit also
            ' fails.
            Assert.Equal({1, 2}, counts.OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Public Sub Splic_JoinsOneToBPicksAndBlanksEachInTheCallersArray()
        Using form = Start()
            Dim lengths As New HashSet(Of Integer)
            For attempt As Integer = 1 To 60
                ' The entry that starts out empty is never picked.
                Dim stuff() As String = {"Ash", "Birch", "", "Cedar", "Dogwood"}
                Dim list As String = form.splic(stuff, 3, 0)

                ' The accepted forms are "Ash", "Ash and Birch" and "Ash, Birch and Cedar".
                Assert.Matches("^\w+(, \w+ and \w+| and \w+)?$", list)
                Dim picks() As String = list.Split({", ", " and "}, StringSplitOptions.None)
                For Each pick As String In picks
                    Assert.DoesNotContain(pick, stuff)
                Next
                ' Four entries start out non-empty and each pick blanks one of them, so three
                ' picks leave one.
                Assert.Equal(4 - picks.Length, stuff.Count(Function(entry) entry <> ""))
                lengths.Add(picks.Length)
            Next
            ' Over 60 attempts, every length from one to three must appear at least once.
            Assert.Equal({1, 2, 3}, lengths.OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Public Sub Gen_ReturnsAnEntryAndLeavesTheArrayUntouched()
        Using form = Start()
            Dim stuff() As String = {"Ash", "Birch", "Cedar"}
            For attempt As Integer = 1 To 20
                Assert.Contains(form.gen(stuff), stuff)
            Next
            ' gen is called 20 times, yet the array keeps its contents and order.
            Assert.Equal({"Ash", "Birch", "Cedar"}, stuff)
        End Using
    End Sub

End Class
