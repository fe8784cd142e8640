<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstResults = New System.Windows.Forms.ListBox
        Me.txtSearchExpression = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnStopSearch = New System.Windows.Forms.Button
        Me.pnStatus = New System.Windows.Forms.Panel
        Me.lbTime = New System.Windows.Forms.Label
        Me.lbStatus = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSearchLocation = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.chkRegEx = New System.Windows.Forms.CheckBox
        Me.pnStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstResults
        '
        Me.lstResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstResults.FormattingEnabled = True
        Me.lstResults.Location = New System.Drawing.Point(284, 12)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(277, 290)
        Me.lstResults.TabIndex = 0
        '
        'txtSearchExpression
        '
        Me.txtSearchExpression.Location = New System.Drawing.Point(12, 36)
        Me.txtSearchExpression.Name = "txtSearchExpression"
        Me.txtSearchExpression.Size = New System.Drawing.Size(249, 20)
        Me.txtSearchExpression.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Search expression"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(12, 188)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(99, 23)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnStopSearch
        '
        Me.btnStopSearch.Enabled = False
        Me.btnStopSearch.Location = New System.Drawing.Point(166, 188)
        Me.btnStopSearch.Name = "btnStopSearch"
        Me.btnStopSearch.Size = New System.Drawing.Size(99, 23)
        Me.btnStopSearch.TabIndex = 5
        Me.btnStopSearch.Text = "Stop searching"
        Me.btnStopSearch.UseVisualStyleBackColor = True
        '
        'pnStatus
        '
        Me.pnStatus.Controls.Add(Me.lbTime)
        Me.pnStatus.Controls.Add(Me.lbStatus)
        Me.pnStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnStatus.Location = New System.Drawing.Point(0, 323)
        Me.pnStatus.Name = "pnStatus"
        Me.pnStatus.Size = New System.Drawing.Size(573, 22)
        Me.pnStatus.TabIndex = 6
        '
        'lbTime
        '
        Me.lbTime.AutoSize = True
        Me.lbTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbTime.Location = New System.Drawing.Point(510, 0)
        Me.lbTime.Name = "lbTime"
        Me.lbTime.Size = New System.Drawing.Size(63, 13)
        Me.lbTime.TabIndex = 1
        Me.lbTime.Text = "Time taken:"
        Me.lbTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbStatus
        '
        Me.lbStatus.AutoSize = True
        Me.lbStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbStatus.Location = New System.Drawing.Point(0, 0)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(46, 13)
        Me.lbStatus.TabIndex = 0
        Me.lbStatus.Text = "Status..."
        Me.lbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Search location"
        '
        'txtSearchLocation
        '
        Me.txtSearchLocation.Location = New System.Drawing.Point(12, 103)
        Me.txtSearchLocation.Name = "txtSearchLocation"
        Me.txtSearchLocation.Size = New System.Drawing.Size(249, 20)
        Me.txtSearchLocation.TabIndex = 8
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Choose the folder to search"
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(12, 130)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 9
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'chkRegEx
        '
        Me.chkRegEx.AutoSize = True
        Me.chkRegEx.Location = New System.Drawing.Point(13, 63)
        Me.chkRegEx.Name = "chkRegEx"
        Me.chkRegEx.Size = New System.Drawing.Size(166, 17)
        Me.chkRegEx.TabIndex = 3
        Me.chkRegEx.Text = "Use regular expression syntax"
        Me.chkRegEx.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 345)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtSearchLocation)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.btnStopSearch)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.chkRegEx)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSearchExpression)
        Me.Controls.Add(Me.pnStatus)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LANVERIX Search"
        Me.pnStatus.ResumeLayout(False)
        Me.pnStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstResults As System.Windows.Forms.ListBox
    Friend WithEvents txtSearchExpression As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnStopSearch As System.Windows.Forms.Button
    Friend WithEvents pnStatus As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearchLocation As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lbStatus As System.Windows.Forms.Label
    Friend WithEvents chkRegEx As System.Windows.Forms.CheckBox
    Friend WithEvents lbTime As System.Windows.Forms.Label
End Class
