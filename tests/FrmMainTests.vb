'Drives the main window through its own controls, as a user does, on a folder tree made in a
'temporary folder.
Public Class FrmMainTests
    Implements IDisposable

    Private ReadOnly mRoot As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly mForm As FrmMain
    'A chain of folders whose deepest paths pass the system's length limit
    Private ReadOnly mChain As String = Path.Combine(mRoot, "chain")
    Private ReadOnly mLink As String = Path.Combine(mRoot, "link")
    Private ReadOnly mLongName As New String("a"c, 200)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(mRoot, "sub", "deeper"))
        '12 matches for "*.txt" at the top, so the first folder sends more than one batch
        For i As Integer = 1 To 12
            File.WriteAllText(Path.Combine(mRoot, "Note" & i & ".TXT"), "")
        Next
        File.WriteAllText(Path.Combine(mRoot, "sub", "Report.Final.doc"), "")
        File.WriteAllText(Path.Combine(mRoot, "sub", "deeper", "notes.txt.bak"), "")
        File.WriteAllText(Path.Combine(mRoot, "sub", "deeper", "deep1.txt"), "")
        'Built from the inside out, so that each move names only short paths
        Directory.CreateDirectory(mChain)
        For i As Integer = 1 To 22
            Directory.Move(mChain, mLink)
            Directory.CreateDirectory(mChain)
            Directory.Move(mLink, Path.Combine(mChain, mLongName))
        Next

        'BackgroundWorker sends its progress and completion through this context
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        mForm = New FrmMain
        mForm.Show()
    End Sub

    Private Function Ctl(ByVal name As String) As Control
        Return mForm.Controls.Find(name, True)(0)
    End Function

    Private Sub StartSearch(ByVal expression As String, ByVal location As String, ByVal regex As Boolean)
        Ctl("txtSearchExpression").Text = expression
        Ctl("txtSearchLocation").Text = location
        DirectCast(Ctl("chkRegEx"), CheckBox).Checked = regex
        DirectCast(Ctl("btnSearch"), Button).PerformClick()
    End Sub

    'Lets the form's messages run until Search is enabled again, and returns the status line
    Private Function WaitForSearch() As String
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until Ctl("btnSearch").Enabled OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Assert.True(Ctl("btnSearch").Enabled, "the search did not end")
        Return Ctl("lbStatus").Text
    End Function

    Private Function Search(ByVal expression As String, ByVal regex As Boolean, Optional ByVal location As String = Nothing) As String()
        StartSearch(expression, If(location, mRoot), regex)
        WaitForSearch()
        Return DirectCast(Ctl("lstResults"), ListBox).Items.Cast(Of String)().Select(Function(p) p.Substring(mRoot.Length + 1)).OrderBy(Function(p) p).ToArray()
    End Function

    <Fact>
    Public Sub NameSearchMatchesEachFormThroughAllSubfolders()
        Dim txt As String() = Search("*.txt", False)
        Assert.Equal(13, txt.Length)
        Assert.Contains(Path.Combine("sub", "deeper", "deep1.txt"), txt)
        Assert.Equal("13 matching files search done", Ctl("lbStatus").Text)
        Assert.Matches("^Time taken: \d+\.\d\d seconds$", Ctl("lbTime").Text)

        Assert.Equal({Path.Combine("sub", "Report.Final.doc")}, Search("REPORT.final.doc", False))
        Assert.Equal({Path.Combine("sub", "deeper", "notes.txt.bak")}, Search("notes*", False))
        Assert.Equal({Path.Combine("sub", "Report.Final.doc")}, Search("*FINAL*", False))

        'A window too busy to take a batch for over a second, more than once
        StartSearch("*.txt", mRoot, False)
        Thread.Sleep(3500)
        Assert.Equal("13 matching files search done", WaitForSearch())
    End Sub

    <Fact>
    Public Sub EmptyLocationEndsWithNoResults()
        Assert.Empty(Search("*", False, ""))
        Assert.Equal("search done", Ctl("lbStatus").Text.Trim)
    End Sub

    <Fact>
    Public Sub RegExSearchMatchesFileNamesAndReportsAnInvalidPattern()
        Assert.Equal({Path.Combine("sub", "deeper", "deep1.txt")}, Search("^deep\d\.txt$", True))

        StartSearch("(deep[", mRoot, True)
        Assert.Equal("error in search", WaitForSearch().Trim)
    End Sub

    <Fact>
    Public Sub StopSearchingCancelsTheSearch()
        StartSearch("*", mRoot, False)
        DirectCast(Ctl("btnStopSearch"), Button).PerformClick()
        Assert.EndsWith("search cancelled", WaitForSearch())
        Assert.InRange(DirectCast(Ctl("lstResults"), ListBox).Items.Count, 0, 12)
        Assert.False(Ctl("btnStopSearch").Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        'Unwound the same way, as the chain is too deep to delete at once
        For i As Integer = 1 To 22
            Directory.Move(Path.Combine(mChain, mLongName), mLink)
            Directory.Delete(mChain)
            Directory.Move(mLink, mChain)
        Next
        Directory.Delete(mRoot, True)
    End Sub
End Class
