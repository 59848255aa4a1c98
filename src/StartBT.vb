Public Class StartBT

    'Start screen of app

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        'Show dialog with buttons to select test
        SelectTest.ShowDialog()
    End Sub

    Private Sub btnEditor_Click(sender As Object, e As EventArgs) Handles btnEditor.Click
        'Show dialog with editor to work with tests and questions
        EditorBT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only Visible is set, not ShowDialog, so the journal stays modeless and the start screen
    ''' remains usable.
    ''' </summary>
    Private Sub btnJournal_Click(sender As Object, e As EventArgs) Handles btnJournal.Click
        'Show journal form with results of passing tests
        JournalBT.Visible = True
    End Sub

    Private Sub btnOptions_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        'Show form with app settings
        Options.ShowDialog()
    End Sub

    ''' <summary>
    ''' Menu items go through PerformClick so button and menu share one handler; PerformClick does
    ''' nothing while the button cannot be selected.
    ''' </summary>
    Private Sub mnuEditor_Click(sender As Object, e As EventArgs) Handles mnuEditor.Click
        'Open editor from menu
        btnEditor.PerformClick()
    End Sub

    Private Sub mnuJournal_Click(sender As Object, e As EventArgs) Handles mnuJournal.Click
        'Open journal from menu
        btnJournal.PerformClick()
    End Sub

    Private Sub mnuOptions_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click
        'Open options from menu
        btnOptions.PerformClick()
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        'Show form with information about app
        About.ShowDialog()
    End Sub

    Private Sub mnuLicense_Click(sender As Object, e As EventArgs) Handles mnuLicense.Click
        'Open dialog with licence
        License.ShowDialog()
    End Sub

    Private Sub mnuCheckUpdate_Click(sender As Object, e As EventArgs) Handles mnuCheckUpdate.Click
        'Check update of app
        CheckUpdate.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exit also closes the hidden journal form.
    ''' </summary>
    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        'Exit from app from menu
        Application.Exit()
    End Sub

    Private Sub mnuHelpOnline_Click(sender As Object, e As EventArgs) Handles mnuHelpOnline.Click
        'Open online help page
        System.Diagnostics.Process.Start("http://author-site.example/braintransfer/help.html")
    End Sub

    Private Sub mnuDonate_Click(sender As Object, e As EventArgs) Handles mnuDonate.Click
        System.Diagnostics.Process.Start("http://author-site.example/pages/donate.html")
    End Sub

    Private Sub StartBT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Create journal form in advance and keep it hidden
        JournalBT.Show()
        ' Show creates the journal's window before it is hidden, so its load work runs at startup
        ' and the same instance is reused when the button makes it visible.
        JournalBT.Visible = False
    End Sub

    ''' <summary>
    ''' This calls SelectTest directly rather than through btnStart, so it still opens if that
    ''' button is disabled or hidden.
    ''' </summary>
    Private Sub mnuFileOpen_Click(sender As Object, e As EventArgs) Handles mnuFileOpen.Click
        SelectTest.ShowDialog()
    End Sub

    Private Sub mnuBugReport_Click(sender As Object, e As EventArgs) Handles mnuBugReport.Click
        System.Diagnostics.Process.Start("http://author-site.example/braintransfer/support/bug-report-ru.html")
    End Sub
End Class
