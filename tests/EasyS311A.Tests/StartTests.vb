''' <summary>
''' Runs the program's real entry point on an STA thread of its own and checks the window it shows:
''' a title built from the assembly version, the status text, the first page, and the move to the
''' connection page on Next. Every check goes through Invoke, because the form belongs to that
''' thread.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramStartOpensOnTheStartPageAndNextLeadsToTheConnectionPage()
        Dim main As New Threading.Thread(AddressOf Program.Main)
        main.SetApartmentState(Threading.ApartmentState.STA)
        main.Start()
        Dim form As Procedura_guidata = Nothing
        ' Polls up to 30 s until the form exists and has a handle, because Invoke needs one.
        For i As Integer = 1 To 300
            form = Application.OpenForms.OfType(Of Procedura_guidata)().FirstOrDefault()
            If form IsNot Nothing AndAlso form.IsHandleCreated Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' An Invoke is answered by the message loop, once the form is shown.
        form.Invoke(New Action(Sub() Return))
        Dim v = GetType(Procedura_guidata).Assembly.GetName().Version
        Assert.Equal(String.Format("Easy S311A {0}.{1}{2}", v.Major, v.Minor, v.Build), form.Invoke(Function() form.Text))
        Assert.Equal(My.Resources.StNonConnesso, form.Invoke(Function() form.txtStato.Text))
        Assert.Same(form.TabPage32, form.Invoke(Function() form.TabControl1.TabPages(0)))
        form.Invoke(New Action(AddressOf form.btnAvanti.PerformClick))
        Assert.Same(form.TabPage20, form.Invoke(Function() form.TabControl1.TabPages(0)))
        form.Invoke(New Action(AddressOf form.Close))
        main.Join(30000)
    End Sub

End Class
