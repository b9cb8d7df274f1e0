Public Class Main

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'hier check de settings
        Dim page As Integer
        Try
            page = CInt(TextBox1.Text)
        Catch
            MsgBox("page not valid")
            Return
        End Try

        'als page correct, dan de browser page op die pagina instellen. 
        WebBrowser1.Navigate("http://teletekst-data.nos.nl/webplus?p=" & page)

        'timer instellen
        Dim sec As Integer

        ' The new page is already showing; a bad time returns here, so neither setting gets saved.
        Try
            sec = CInt(TextBox2.Text)
            ' Seconds to milliseconds, e.g. 120 gives 120000; under 1 or over 2147483 seconds is a bad time too.
            Timer1.Interval = sec * 1000
        Catch
            MsgBox("time not valid")
            Return
        End Try

        Timer1.Enabled = True

        'instellingen opslaan
        My.Settings.Sec = sec
        ' Written to disk at shutdown because SaveMySettingsOnExit is on.
        My.Settings.Page = page

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        'check eerst of we een page hebben
        Dim page As Integer
        Try
            page = CInt(TextBox1.Text)
        Catch
            MsgBox("Time not valid")
            Return
        End Try

        ' Reloads the page last navigated to; a page typed without pressing Change is only checked
        ' here, not shown.
        WebBrowser1.Refresh()
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The timer runs at the designer's 60000 ms until Change is pressed; the saved Sec only
        ' fills the box.
        Timer1.Enabled = True
        TextBox2.Text = My.Settings.Sec
        TextBox1.Text = My.Settings.Page
        WebBrowser1.Navigate("http://teletekst-data.nos.nl/webplus?p=" & My.Settings.Page)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox("Teletekst app 2017 version:" & My.Application.Info.Version.ToString & ", developed by Norvera. Contact me at norvera@mail.example")
    End Sub


End Class
