Public Class OrthoTests

    ' Answers the modal dialogs that the form opens: the newest open form that isn't the ortho
    ' gets the next answer in its empty TextBox or ComboBox, then its AcceptButton is clicked. A
    ' Nothing answer clicks its CancelButton instead.
    Private Shared Function Answer(ByVal ParamArray answers As String()) As Timer
        Dim left As New Queue(Of String)(answers)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) Not TypeOf f Is ortho)
                               If dlg Is Nothing OrElse left.Count = 0 Then Return
                               If left.Peek() Is Nothing Then left.Dequeue() : dlg.CancelButton.PerformClick() : Return
                               Dim box = Controls(dlg).FirstOrDefault(Function(c) (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox) AndAlso c.Text = "")
                               If box IsNot Nothing Then box.Text = left.Dequeue()
                               dlg.AcceptButton.PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ' Arms a point with its button, then clicks the page at (x, y) and answers the two input boxes.
    Private Shared Sub Mark(ByVal button As Button, ByVal form As ortho, ByVal x As Integer, ByVal y As Integer, ByVal ParamArray answers As String())
        If button IsNot Nothing Then button.PerformClick()
        Cursor.Position = New Point(x, y)
        Using Answer(answers)
            form.wb_click(Nothing, EventArgs.Empty)
        End Using
    End Sub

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

    <Fact>
    Public Sub EachButtonArmsOneCapture()
        Using form As New ortho()
            form.Show()
            Mark(form.Button4, form, 300, 400, "476000", "4205000")
            Assert.Equal({"476000", "4205000"}, {form.x1.Text, form.y1.Text})
            Mark(form.Button5, form, 800, 700, "476250", "4204850")
            Assert.Equal({"476250", "4204850"}, {form.x2.Text, form.y2.Text})
            Mark(Nothing, form, 900, 800, "1", "2")
            Assert.Equal({"476000", "4205000", "476250", "4204850"}, {form.x1.Text, form.y1.Text, form.x2.Text, form.y2.Text})
        End Using
    End Sub

    ' Marks point 1 and point 2 at these screen positions, then exports, answering the save
    ' dialog with map.jpg in a new folder, which it returns. Where later is given, it then marks
    ' point 2 there and exports again, cancelling the save dialog.
    Private Shared Function Export(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, Optional ByVal later As Point? = Nothing) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Using form As New ortho()
            form.Show()
            Mark(form.Button4, form, x1, y1, "476000", "4205000")
            Mark(form.Button5, form, x2, y2, "476250", "4204850")
            Using Answer(Path.Combine(folder, "map.jpg"))
                form.Button2.PerformClick()
            End Using
            If later.HasValue Then
                Mark(form.Button5, form, later.Value.X, later.Value.Y, "476100", "4204950")
                Using Answer(New String() {Nothing})
                    form.Button2.PerformClick()
                End Using
            End If
        End Using
        Return folder
    End Function

    <Fact>
    Public Sub ExportWritesAJpegAndItsWorldFile()
        ' A Greek system writes decimal commas; the world file still takes points. Cancelling a
        ' later export leaves this one as it is.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-GR")
        Dim folder As String
        Try
            folder = Export(300, 400, 800, 700, New Point(500, 600))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal({"0.5", "0", "0", "-0.5", "476000", "4205000"}, File.ReadAllLines(Path.Combine(folder, "map.jpw")))
        Using picture = Image.FromFile(Path.Combine(folder, "map.jpg"))
            Assert.Equal(New Size(500, 300), picture.Size)
            Assert.Equal(Imaging.ImageFormat.Jpeg, picture.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub ExportOfPointsInTheWrongOrderWritesNothing()
        Assert.Empty(Directory.GetFiles(Export(600, 500, 300, 400)))
    End Sub
End Class
