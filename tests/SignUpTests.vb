Public Class NoServerTests

    <Fact>
    Public Sub StartOpensFormAndSaysConnectionLost()
        Dim caller As New Form
        Dim form As New SignUp(caller)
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
        Boxes.Shown(Sub() form.Show())
        Assert.False(caller.Visible)
        form.Close()
        Assert.True(caller.Visible)
        caller.Close()
    End Sub

End Class
