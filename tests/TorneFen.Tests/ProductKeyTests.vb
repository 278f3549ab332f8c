Imports System.Reflection

''' <summary>
''' All tests share TorneFen.My.MySettings.Default and Module1.KEY, so each one goes through Shown,
''' which resets them before a form is built.
''' </summary>
Public Class ProductKeyTests

    Private ReadOnly Property Settings As TorneFen.My.MySettings
        Get
            Return TorneFen.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Seeds the stored cpu and cm, clears log and Module1.KEY, then shows a fresh PRODUCTKEY so
    ''' its Load logic runs against those values; the caller must dispose the returned form.
    ''' </summary>
    Private Function Shown(cpu As String, cm As String) As PRODUCTKEY
        Settings.cpu = cpu
        Settings.cm = cm
        Settings.log = False
        Module1.KEY = Nothing
        Dim form As New PRODUCTKEY()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub FirstStartMakesAndStoresProductCode()
        ' Empty cpu and cm are a first start: the form must fill cpu and store a code built from
        ' it in cm, so cpu "ABCDEFGHIJ" must give a code matching ABCDE-#####-FGHIJ.
        Using form = Shown("", "")
            Dim cpu = Settings.cpu
            Assert.NotEqual("", cpu)
            Assert.Matches("^" & Left(cpu, 5) & "-\d{5}-" & Right(cpu, 5) & "$", form.TextBox1.Text)
            Assert.Equal(form.TextBox1.Text, Settings.cm)
        End Using
    End Sub

    <Fact>
    Public Sub StoredCodeIsShown()
        Using form = Shown("CPU", "ABCDE-12345-FGHIJ")
            Assert.Equal("ABCDE-12345-FGHIJ", form.TextBox1.Text)
            Assert.Equal("ABCDE-12345-FGHIJ", Module1.KEY)
        End Using
        ' With cm kept but cpu empty, the stored code is still shown while cpu gets filled anew.
        Using form = Shown("", "ABCDE-12345-FGHIJ")
            Assert.Equal("ABCDE-12345-FGHIJ", form.TextBox1.Text)
            Assert.NotEqual("", Settings.cpu)
        End Using
    End Sub

    <Fact>
    Public Sub LostCodeIsMadeAgainWithoutZeros()
        ' This first form only fills Settings.cpu; the second form then sees cpu set but cm empty,
        ' the lost-code case.
        Shown("", "").Dispose()
        Dim cpu = Settings.cpu
        Using form = Shown(cpu, "")
            Dim code = form.TextBox1.Text
            ' Every 0 must come out as 1, both in the cpu parts and in the middle digits, so a cpu
            ' starting "A0B0C" must give "A1B1C-" followed by five digits from 1 to 9.
            Assert.Matches("^" & Replace(Left(cpu, 5), "0", "1") & "-[1-9]{5}-" & Replace(Right(cpu, 5), "0", "1") & "$", code)
            Assert.Equal(code, Settings.cm)
            Assert.Equal(code, Module1.KEY)
        End Using
    End Sub

    <Fact>
    Public Sub WrongKeyIsRefused()
        Using form = Shown("", "")
            ' Under Mono, MsgBox shows a form of its own that keeps the message in msgbox_text.
            Dim caption As String = Nothing, message As String = Nothing
            ' PerformClick blocks in the modal MsgBox, so this timer, firing every 300 ms, takes
            ' the first open form other than the tested one as the box, reads its caption and
            ' private msgbox_text by reflection, and closes it so the click can return.
            Dim timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms
                                           If box IsNot form Then
                                               caption = box.Text
                                               message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                               box.Close()
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' This key doesn't match the shown code, so the click must refuse it, leave log False
            ' and keep the form open.
            form.TextBox2.Text = "1.234.567"
            form.Button1.PerformClick()
            timer.Dispose()
            Assert.Equal("Codice errato!", message)
            Assert.Equal("Attivazione", caption)
            Assert.False(Settings.log)
            Assert.False(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AnnullaClosesWindow()
        Dim form = Shown("", "")
        ' Clicking Button2 must dispose the form, which is why no Using block wraps it.
        form.Button2.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub LinkOpensVendorPage()
        Dim record = IO.Path.GetTempFileName()
        ' The test expects the opened URL to be written to the temp file named by CHROME_STUB_LOG.
        Environment.SetEnvironmentVariable("CHROME_STUB_LOG", record)
        Using form = Shown("", "")
            ' OnLinkClicked is not public, so reflection invokes it to raise LinkClicked for the
            ' first link as a real click would.
            Dim onLinkClicked = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
            onLinkClicked.Invoke(form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(form.LinkLabel1.Links(0))})
        End Using
        ' The file is polled every 100 ms for up to 10 seconds, because the URL may only be
        ' written after the click handler returns.
        Dim deadline = Now.AddSeconds(10)
        Do While IO.File.ReadAllText(record) = "" AndAlso Now < deadline
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal("http://www.vendor.example/tools", IO.File.ReadAllText(record).Trim())
    End Sub
End Class
