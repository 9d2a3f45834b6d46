' When the form loads, it fills two text boxes with the email address typed in Form1 and the
' current time, sends a fixed bug-report email over SMTP, and shows success or failure in Label4;
' clicking Label3 closes this form and shows Form1 again.
Imports System.Net.Mail

Public Class bug

    Private Sub set_error_label()
        Label4.ForeColor = Color.Red
        Label4.Text = "Greška nije prijavljena!"
    End Sub

    Private Sub set_label()
        Label4.ForeColor = Color.LightGreen
        Label4.Text = "Greška je prijavljena!"
    End Sub

    Private Sub report()
        Dim msg As New MailMessage()
        ' The host comes from the SmtpHost app setting, and the port, SSL and credentials are set
        ' below before Send is called.
        Dim smtp As New SmtpClient(System.Configuration.ConfigurationManager.AppSettings("SmtpHost"))

        msg.From = New MailAddress("bugreporter@mail.example")
        msg.To.Add("developer@mail.example")
        msg.Subject = "Bug Report!"
        msg.Body = "Korisnik prijavljuje grešku nastalu korištenjem programa FastMail 2008!Podržani moduli (3) nisu pokazali nepravilan rad te za ovu grešku potrebno je napisati error handler!"

        smtp.Port = 587
        smtp.Credentials = New System.Net.NetworkCredential("bugreporter", System.Configuration.ConfigurationManager.AppSettings("SmtpPassword"))
        smtp.EnableSsl = True
        Try
            smtp.Send(msg)
            set_label()

        Catch ex As SmtpException
            ' Only SmtpException is caught, so other exceptions from Send propagate after Finally
            ' has disposed both objects.
            set_error_label()
        Finally
            msg.Dispose()
            smtp.Dispose()
        End Try
    End Sub

    Private Sub info()
        txtmail.Text = "Vaša email adresa je " & Form1.EmailTextBox.Text
        txttime.Text = "Vrijeme prijave je " & Date.Now
    End Sub

    Private Sub bug_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        info()
        Label4.Text = "Prijavljujem grešku...."
        ' Send is synchronous, so loading waits for the mail attempt before report's result
        ' replaces this status text.
        report()

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Me.Close()
        Form1.Show()
    End Sub

End Class
