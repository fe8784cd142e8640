Imports System.Text.RegularExpressions
Imports System.ComponentModel

Public Class FrmMain
    Private mRegEx As Regex
    Private mSemaphore As Threading.Semaphore
    Private mStartTime As Date

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtSearchLocation.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Stays disabled until the search completes, because RunWorkerAsync throws while the
        ' worker is busy.
        btnSearch.Enabled = False
        lstResults.Items.Clear()
        lbStatus.Text = String.Empty

        'Start the search
        Dim searchargs As New ClsSearchArgs
        searchargs.SearchExpression = txtSearchExpression.Text.Trim
        searchargs.SearchLocation = txtSearchLocation.Text.Trim
        searchargs.UseRegEx = chkRegEx.Checked

        'Reset the start time (for timing the search)
        mStartTime = Now

        'Reset the semaphore as we use it to not allow two reports to go in very quickly; a wait
        'that timed out leaves a late release, kept as a count
        mSemaphore = New Threading.Semaphore(0, Integer.MaxValue)

        'Start the search in the background
        BackgroundWorker1.RunWorkerAsync(searchargs) 'done in DoWork

        btnStopSearch.Enabled = True
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim searchargs As ClsSearchArgs = DirectCast(e.Argument, ClsSearchArgs)

        'Use regular expression
        If searchargs.UseRegEx Then
            ' An invalid pattern throws here, outside any handler, so it reaches
            ' RunWorkerCompleted as e.Error.
            mRegEx = New Regex(searchargs.SearchExpression)
        Else
            ' Lowercased to match the lowercased filename in isMatch; regex matching uses the
            ' original case.
            searchargs.SearchExpression = searchargs.SearchExpression.ToLower
        End If

        'Do the search, doesn't return until all files have been enumerated
        DirectorySearch(searchargs.SearchLocation, searchargs, e)
    End Sub

    Private Sub DirectorySearch(ByVal targetdir As String, ByVal args As ClsSearchArgs, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Cancellation is only checked on entering a folder, so a large folder finishes its files
        ' before the search stops.
        If BackgroundWorker1.CancellationPending Then
            e.Cancel = True
            Return
        End If

        Dim res As New ArrayList
        'Add any matching files to array
        Try
            ' An empty or malformed location raises ArgumentException, which is caught below and
            ' ends this branch with no results; a denied folder raises
            ' UnauthorizedAccessException, caught by the calling loop.
            For Each file As String In IO.Directory.GetFiles(targetdir)
                Try
                    If isMatch(IO.Path.GetFileName(file), args) Then
                        res.Add(file)
                    End If
                Catch exaccess As UnauthorizedAccessException
                    'nothing to do. file will not be matched
                End Try
                ' Checked after each add, so batches hold 11 files, e.g. the 11th match sends the
                ' batch.
                If res.Count > 10 Then
                    'Report the collected results so they can be seen
                    ReportTheProgress(res)
                    'Once sure the data has been returned to the UI thread start a new collection
                    res = New ArrayList
                End If
            Next
        Catch ex As ArgumentException
            'nothing to do. There will be access violations
            Return
        End Try
        'Provide all remaining results at the end (this might be 0!)
        ReportTheProgress(res)

        'Start a new list
        res = New ArrayList
        'Directory is matched, search subdirectories
        For Each subdir As String In IO.Directory.GetDirectories(targetdir)
            Try
                DirectorySearch(subdir, args, e)
            Catch exaccess As UnauthorizedAccessException
                'Nothing to do
            Catch exio As IO.IOException
                'A folder that can't be read, e.g. one whose path is too long, is skipped too
            End Try
        Next
    End Sub

    Private Function isMatch(ByVal filename As String, ByVal args As ClsSearchArgs) As Boolean
        Dim lowerfilename As String = filename.ToLower
        Dim asterisk As Char = "*"c

        'Regular expression matching
        If args.UseRegEx Then
            Return mRegEx.IsMatch(filename)
        End If

        'Simple string matching
        If args.SearchExpression.StartsWith(asterisk) Then
            'starting and ending in asterisk, double wild card
            If args.SearchExpression.EndsWith(asterisk) Then
                ' "*abc*" becomes "abc"; a lone "*" becomes empty, which matches every file. An
                ' asterisk in the middle is compared literally.
                Dim s As String = args.SearchExpression.TrimEnd(asterisk).TrimStart(asterisk)
                Return lowerfilename.IndexOf(s) > -1
            Else
                'wild card at start
                Return lowerfilename.EndsWith(args.SearchExpression.Substring(1))
            End If
        Else
            If args.SearchExpression.EndsWith(asterisk) Then
                'wild card at end
                Return lowerfilename.StartsWith(args.SearchExpression.TrimEnd(asterisk))
            Else
                'No asterisk, require exact match
                Return lowerfilename = args.SearchExpression
            End If
        End If
    End Function

    'Report search progress to GUI, semaphore waits up to a second for the GUI to take the results
    'the user state carries the results
    Private Sub ReportTheProgress(ByVal results As ArrayList)
        'Only report the results if there's actually something found
        If results.Count > 0 Then
            ' The caller always starts a fresh list after this call, so the UI thread is the only
            ' user of the list passed here.
            BackgroundWorker1.ReportProgress(0, results)
            ' Blocks the worker until the UI thread releases the semaphore after adding the batch,
            ' at most one second, so reports can't pile up faster than the list fills.
            mSemaphore.WaitOne(1000, False)
        End If
    End Sub

    'The search has completed, lets update the GUI
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        btnStopSearch.Enabled = False

        If e.Cancelled Then
            ' Appended to the match count already shown.
            lbStatus.Text += " search cancelled"
        ElseIf Not IsNothing(e.Error) Then
            lbStatus.Text += " error in search"
        Else
            lbStatus.Text += " search done"
        End If

        ' Format "n" gives two decimals, e.g. "3.46 seconds".
        lbTime.Text = "Time taken: " & Format((Now - mStartTime).TotalSeconds, "n") & " seconds"

        btnSearch.Enabled = True
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            Dim results As ArrayList = DirectCast(e.UserState, ArrayList)
            lstResults.BeginUpdate()

            For Each item As String In results
                lstResults.Items.Add(item)
            Next

            lstResults.EndUpdate()
            lbStatus.Text = lstResults.Items.Count.ToString & " matching files"
        Finally
            'Fail safe that the semaphore is always released
            mSemaphore.Release()
        End Try
    End Sub

    Private Sub btnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopSearch.Click
        BackgroundWorker1.CancelAsync()
    End Sub

End Class
