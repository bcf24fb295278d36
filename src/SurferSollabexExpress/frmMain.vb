''' <summary>
''' The main window: one page of tabs for each deftab, followed by the Mailer and Download pages,
''' which open SurferSollabex's dialogs. Its tabs wrap into rows: Mono gives a tab scrolled out of a
''' single row an empty rectangle, which TabControlV3 cannot paint.
''' </summary>
Public Class frmMain
    ' The browsing page selected last, to which the Mailer and Download pages hand the selection back.
    Dim browsingpage As TabPage

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        addtab(True, True)
    End Sub

    Public Sub addtab(ByVal selecttab As Boolean, ByVal focusaddress As Boolean)
        Dim page As New TabPage("New tab")
        Dim browser As New deftab With {.TopLevel = False, .Dock = DockStyle.Fill}
        page.Controls.Add(browser)
        ' The Mailer and Download pages always stand last, so the new page is third from the end.
        tabs.TabPages.Insert(tabs.TabPages.Count - 2, page)
        browser.Show()
        If selecttab Then
            ' Mono keeps the selected index when a page is inserted there and goes on showing the page
            ' it showed: the selection moves off the new page and back, so that the new page shows.
            If tabs.SelectedTab Is page Then tabs.SelectedIndex += 1
            tabs.SelectedTab = page
        End If
        If focusaddress Then browser.adcmbo.Focus()
    End Sub

    Private Sub tabs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tabs.SelectedIndexChanged
        If tabs.SelectedTab IsNot mailerpage And tabs.SelectedTab IsNot downloadpage Then
            browsingpage = tabs.SelectedTab
        ElseIf browsingpage IsNot Nothing Then
            Dim opened As TabPage = tabs.SelectedTab
            tabs.SelectedTab = browsingpage
            If opened Is mailerpage Then
                Dim mail As New Surfer_Sollabex.Mailer()
                mail.Show()
            Else
                Dim download As New Surfer_Sollabex.adddownload()
                download.ShowDialog(Me)
                ' Mono leaves the forms that the dialog disabled so when it disposes itself (its Cancel).
                For Each shown As Form In Application.OpenForms
                    shown.Enabled = True
                Next
            End If
        End If
    End Sub
End Class
