''' <summary>
''' Drives the SignUp form through Boxes.Shown, which closes each message box and hands back its
''' text, so every test asserts on the exact messages a step raised. StartTests runs with nothing
''' listening, or with its own StandIn over an empty accounts file, to reach the failure paths.
''' ServedTests has the base class start StandIn and covers loading, the five-index rule, validation
''' order and account creation. Each test starts with the UN and PW registry values cleared.
''' </summary>
Public Class StartTests
    Inherits SignUpTestBase

    Public Sub New()
        ' False leaves Service unset, so the proxies find nothing listening unless a test starts
        ' its own StandIn.
        MyBase.New(False)
    End Sub

    <Fact>
    Public Sub StartOpensFormAndSaysConnectionLost()
        Dim caller As New Form
        Dim form As New SignUp(caller)
        ' With no server exactly one box appears, yet the form still shows with its icon and
        ' image.
        Dim texts = Boxes.Shown(Sub() form.Show(caller))
        Assert.True(form.Visible)
        Assert.NotNull(form.Icon)
        Assert.Equal(260, form.PictureBox2.Image.Width)
        Assert.Single(texts)
        Assert.StartsWith("Intertnet Connection Lost", texts(0))
        form.Close()
    End Sub

    <Fact>
    Public Sub EmptyCompanyStopsSignUp()
        Dim form As New SignUp(New Form)
        Boxes.Shown(Sub() form.Show())
        ' Focus is moved away first, so the ActiveControl check proves the company rule put focus
        ' back on txt_company.
        form.txt_email.Focus()
        Dim texts = Boxes.Shown(Sub() form.btn_signup.PerformClick())
        Assert.Equal({"Please enter your company name or 'Personal'."}, texts)
        Assert.Same(form.txt_company, form.ActiveControl)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingShowsCallingForm()
        Dim caller As New Form
        Dim form As New SignUp(caller)
        ' Showing the sign-up hides its caller, and closing it shows the caller again.
        Boxes.Shown(Sub() form.Show())
        Assert.False(caller.Visible)
        form.Close()
        Assert.True(caller.Visible)
        caller.Close()
    End Sub

    <Fact>
    Public Sub WithoutDemoAccountSoftwareIsNoLongerSupported()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' An empty accounts.txt makes DEMO2Check answer "0"; indexes.txt is copied so only the
        ' account check differs from the shared data.
        IO.File.WriteAllText(IO.Path.Combine(folder, "accounts.txt"), "")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "indexes.txt"), IO.Path.Combine(folder, "indexes.txt"))
        ' The Using closes this StandIn's listener before the folder is deleted.
        Using StartStandIn(folder)
            Dim form As New SignUp(New Form)
            Dim texts = Boxes.Shown(Sub() form.Show())
            Assert.Single(texts)
            Assert.StartsWith("Error: Software no longer supported", texts(0))
            ' When that check fails, neither the index list nor the state list is filled.
            Assert.Equal(0, form.CheckedListBox1.Items.Count)
            Assert.Equal(0, form.txt_state.Items.Count)
            form.Close()
        End Using
        IO.Directory.Delete(folder, True)
    End Sub

End Class

Public Class ServedTests
    Inherits SignUpTestBase

    Public Sub New()
        MyBase.New(True)
    End Sub

    Private Function Loaded() As SignUp
        Dim form As New SignUp(New Form)
        ' No box may appear, so every test built on Loaded fails if loading reports an error.
        Assert.Empty(Boxes.Shown(Sub() form.Show()))
        Return form
    End Function

    ''' <summary>
    ''' Every field but the indexes is set, leaving each test to choose what it checks.
    ''' </summary>
    Private Function Filled(ByVal email As String) As SignUp
        Dim form As SignUp = Loaded()
        form.txt_company.Text = "Acme Widgets"
        form.txt_name.Text = "Jane Roe"
        form.txt_address.Text = "1 Main St"
        form.txt_city.Text = "Albany"
        form.txt_state.Text = "NY"
        form.txt_zip.Text = "12207"
        form.txt_phone.Text = "518 555 0100"
        form.txt_email.Text = email
        form.txt_how1.Text = "1 Time"
        form.txt_how2.Text = "Week"
        Return form
    End Function

    <Fact>
    Public Sub LoadFillsIndexesAndStates()
        Dim form As SignUp = Loaded()
        Assert.Equal(7, form.CheckedListBox1.Items.Count)
        ' Items are the index names in the service's key order, so items 0 and 6 are the first and
        ' last keys.
        Assert.Equal("Consumer Price Index - All Urban", form.CheckedListBox1.Items(0))
        Assert.Equal("Retail Sales Index", form.CheckedListBox1.Items(6))
        ' 51 state codes run from AK to WY, with none preselected.
        Assert.Equal(51, form.txt_state.Items.Count)
        Assert.Equal("AK", form.txt_state.Items(0))
        Assert.Equal("WY", form.txt_state.Items(50))
        Assert.Equal("", form.txt_state.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub EarlierSignUpBringsNotice()
        ' A UN stored before loading makes the form show one notice about an earlier sign-up.
        Store("UN", "DEMO0999")
        Dim form As New SignUp(New Form)
        Dim texts = Boxes.Shown(Sub() form.Show())
        Assert.Single(texts)
        Assert.Contains("this computer has already signed up for a free demo", texts(0))
        form.Close()
    End Sub

    <Fact>
    Public Sub CheckingCountsAndWarnsOverFive()
        Dim form As SignUp = Loaded()
        ' Six items are checked in turn; the count label follows each, and one warning box appears
        ' only on the sixth, when i is 5.
        For i As Integer = 0 To 5
            Dim index As Integer = i
            form.CheckedListBox1.SetItemChecked(index, True)
            Dim texts = Boxes.Shown(Sub() form.CheckedListBox1.SelectedIndex = index)
            Assert.Equal(CStr(i + 1), form.lbl_howmany.Text)
            Assert.Equal(If(i < 5, 0, 1), texts.Count)
        Next
        ' With six still checked, any later selection repeats the warning.
        Assert.StartsWith("You can only demo 5 indexes", Boxes.Shown(Sub() form.CheckedListBox1.SelectedIndex = 0)(0))
        form.Close()
    End Sub

    <Fact>
    Public Sub IndexAndFrequencyRulesStopSignUp()
        Dim form As SignUp = Filled("jane@acme.example")
        ' Checks run in order: no index, more than five, then each of the two frequency fields.
        Assert.Equal({"Please check off the indexes you are interested in."}, Boxes.Shown(Sub() form.btn_signup.PerformClick()))
        For i As Integer = 0 To 5
            form.CheckedListBox1.SetItemChecked(i, True)
        Next
        Assert.StartsWith("Please select only five indexes", Boxes.Shown(Sub() form.btn_signup.PerformClick())(0))
        form.CheckedListBox1.SetItemChecked(5, False)
        form.txt_how1.Text = ""
        Assert.Equal({"Please tell us how frequently you will need this information."}, Boxes.Shown(Sub() form.btn_signup.PerformClick()))
        form.txt_how1.Text = "1 Time"
        form.txt_how2.Text = ""
        Assert.Equal({"Please tell us how frequently you will need this information."}, Boxes.Shown(Sub() form.btn_signup.PerformClick()))
        ' None of the refused attempts writes a username to the registry.
        Assert.Null(Stored("UN"))
        form.Close()
    End Sub

    <Fact>
    Public Sub SignUpCreatesAccountOnce()
        Dim caller As New Form
        Dim form As SignUp = Filled("jane@acme.example")
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox1.SetItemChecked(3, True)
        Dim texts = Boxes.Shown(Sub() form.btn_signup.PerformClick())
        Assert.Single(texts)
        ' The success box holds the same credentials the form wrote to the registry, and the form
        ' disposes itself.
        Assert.Contains("Username: " & Stored("UN") & vbCrLf & "Password: " & Stored("PW"), texts(0))
        Assert.True(form.IsDisposed)
        Dim data As New com.weltarex.webservice.WELTAREX_Data_Service
        Dim batch = data.GetMyBatch(Stored("UN"), Stored("PW"), data.startsession(Stored("UN"), Stored("PW")))
        ' The new account's batch holds the keys of items 0 and 3, so the form sent index keys,
        ' not names.
        Assert.Equal({"CPIU", "HPIX"}, batch.Select(Function(r) r.key))

        ' UN is cleared so the earlier-sign-up notice does not appear; the same address in other
        ' case is still refused.
        Store("UN", Nothing)
        form = Filled("Jane@Acme.example")
        form.CheckedListBox1.SetItemChecked(1, True)
        texts = Boxes.Shown(Sub() form.btn_signup.PerformClick())
        Assert.Single(texts)
        ' The refusal has no comma, so it is not taken as credentials; UN stays unset and the
        ' button stays enabled.
        Assert.DoesNotContain(",", texts(0))
        Assert.Contains("already has a demo account", texts(0))
        Assert.Null(Stored("UN"))
        Assert.True(form.btn_signup.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub SignUpWithoutServerCouldNotContactIt()
        Dim form As SignUp = Filled("jo@example.com")
        form.CheckedListBox1.SetItemChecked(2, True)
        ' The listener closes after loading succeeded, so only the sign-up call fails.
        Service.Dispose()
        Dim texts = Boxes.Shown(Sub() form.btn_signup.PerformClick())
        Assert.Single(texts)
        Assert.StartsWith("Error: Could not contact server", texts(0))
        form.Close()
    End Sub

End Class
