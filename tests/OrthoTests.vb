Public Class OrthoTests

    <Fact>
    Public Sub TheProgramStartsWithItsWindow()
        Dim run As New Threading.Thread(Sub() GetType(ortho).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        run.SetApartmentState(Threading.ApartmentState.STA)
        run.Start()
        Dim form As ortho = Nothing
        For n = 1 To 100
            form = Application.OpenForms.OfType(Of ortho)().FirstOrDefault()
            If form IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(form)
        Assert.Equal("Ορθοφωτοχάρτες Κτηματολογίου v2.1", form.Text)
        Assert.Equal(New Size(16, 16), form.Icon.Size)
        form.Invoke(Sub() form.Close())
        Assert.True(run.Join(10000))
    End Sub
End Class
