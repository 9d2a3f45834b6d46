Imports System.Reflection

Public Class JobsTests

    ''' <summary>
    ''' Binding flags for reaching the protected instance members that the application framework and
    ''' WinForms controls do not expose publicly.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Types the address into Form1 and presses its report button, as a user does.
    Private Shared Sub ReportFrom(ByVal address As String)
        ' Form1 here is the default instance, so the test and the application both act on the same
        ' window.
        Form1.Show()
        Form1.EmailTextBox.Text = address
        Form1.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithTheAddressBox()
        Dim app As New My.MyApplication()
        ' Calls OnCreateMainForm as application startup would, then reads MainForm back to check
        ' that it is the default Form1 instance.
        GetType(My.MyApplication).GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim main As Form1 = GetType(My.MyApplication).GetProperty("MainForm", Hidden).GetValue(app)
        Assert.Same(Form1, main)
        Assert.Equal("EmailTextBox", main.EmailTextBox.Name)
    End Sub

    <Fact>
    Public Sub ReportSendsTheMailAndShowsGreen()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Starts the Python SMTP stub with a username, a password and the folder where it saves
        ' each message it receives.
        Dim server = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            String.Format("""{0}"" bugreporter test-password ""{1}""",
                Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/smtp_server.py"), folder)) With {.UseShellExecute = False})
        Try
            Dim deadline = Date.Now.AddSeconds(30)
            ' Polls port 587 every 200 ms until the stub accepts connections; after 30 seconds the
            ' exception filter stops matching, so the SocketException escapes and fails the test.
            Do
                Try
                    Using New Net.Sockets.TcpClient("127.0.0.1", 587)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException When Date.Now < deadline
                    Threading.Thread.Sleep(200)
                End Try
            Loop
            ReportFrom("korisnik@mail.example")
            Assert.False(Form1.Visible)
            Assert.Equal("Vaša email adresa je korisnik@mail.example", bug.txtmail.Text)
            Assert.StartsWith("Vrijeme prijave je " & Date.Today.ToShortDateString(), bug.txttime.Text)
            Assert.Equal("Greška je prijavljena!", bug.Label4.Text)
            Assert.Equal(Color.LightGreen, bug.Label4.ForeColor)
            ' Assert.Single fails unless the stub saved exactly one message file.
            Dim mail = File.ReadAllText(Assert.Single(Directory.GetFiles(folder)))
            Assert.Contains("From: bugreporter@mail.example", mail)
            Assert.Contains("To: developer@mail.example", mail)
            Assert.Contains("Subject: Bug Report!", mail)
        Finally
            ' Closing both default forms makes the next test's first access create fresh
            ' instances.
            server.Kill()
            server.WaitForExit()
            bug.Close()
            Form1.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReportWithNoServerShowsRed()
        ' No stub is started here, so the send should fail and the red failure text should be
        ' shown.
        ReportFrom("korisnik@mail.example")
        Assert.Equal("Greška nije prijavljena!", bug.Label4.Text)
        Assert.Equal(Color.Red, bug.Label4.ForeColor)
        bug.Close()
        Form1.Close()
    End Sub

    <Fact>
    Public Sub CloseLabelClosesTheBugWindowAndShowsForm1()
        ReportFrom("korisnik@mail.example")
        ' Keeps the current instance, since reading bug again after closing would give a new one.
        Dim window = bug
        ' OnClick is protected, so it is invoked through reflection to raise Label3's Click event
        ' as a user click would.
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(window.Label3, {EventArgs.Empty})
        Assert.True(window.IsDisposed)
        Assert.True(Form1.Visible)
        ' The address is kept because Form1 was only hidden, not closed.
        Assert.Equal("korisnik@mail.example", Form1.EmailTextBox.Text)
        Form1.Close()
    End Sub

End Class
