' Lets the user georeference a region of the web map shown in the embedded browser and export it
' as a JPEG with a world file. Button4 or Button5 arms a single capture for the first or second
' point. The next click in the page records the screen cursor position into shared fields and asks
' for that point's map coordinates, which go into the text boxes. Button2 then copies the screen
' rectangle between the two recorded positions and saves it, deriving pixel size and origin from
' the two point pairs.
Imports System.IO
Public Class ortho
    Dim path1 As String
    Dim capt As Boolean
    Dim pointNo As Integer
    Dim xm1, ym1, xm2, ym2, a, b, c, d, e1, f As Double
    Private Sub ortho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WebBrowser1.Navigate("http://gis.ktimanet.gr/wms/ktbasemap/default.aspx")
        capt = True
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then

            ' Only once loading is fully complete are clicks in the page routed to wb_click.
            WebBrowser1.Document.AttachEventHandler("onclick", AddressOf wb_click)
        End If
        AddHandler DirectCast(sender, WebBrowser).Document.Window.Error, AddressOf Window_Error
    End Sub
    Public Sub wb_click(ByVal sender As Object, ByVal e As EventArgs)

        ' Each arming allows one capture. After load, capt is True while pointNo is still 0, so
        ' the first click only clears it and records nothing.
        If capt = True Then
            capt = False
            If pointNo = 1 Then
                ' MousePosition is in screen coordinates, which is the space that CopyFromScreen
                ' in Button2_Click reads from.
                xm1 = MousePosition.X
                ym1 = MousePosition.Y
                x1.Text = InputBox("Εισάγετε τη Χ συντεταγμένη του πάνω αριστερά σημείου:", "")
                y1.Text = InputBox("Εισάγετε την Υ συντεταγμένη του πάνω αριστερά σημείου:", "")
            End If
            If pointNo = 2 Then
                xm2 = MousePosition.X
                ym2 = MousePosition.Y
                x2.Text = InputBox("Εισάγετε τη Χ συντεταγμένη του κάτω δεξιά σημείου:", "")
                y2.Text = InputBox("Εισάγετε την Υ συντεταγμένη του κάτω δεξιά σημείου:", "")

            End If
        End If

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.CenterToScreen()
        ' Arms the next page click to record the first point, which becomes the image origin.
        capt = True
        pointNo = 1
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.CenterToScreen()
        capt = True
        pointNo = 2
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        ' Any failure, such as non-numeric text, ends the method with a message.
        On Error GoTo Failed

        Me.CenterToScreen()
        Dim gr As Graphics
        ' The stored screen positions are converted to Integer. If the second point is not to the
        ' right of and below the first, the Bitmap constructor fails and control goes to Failed.
        Dim x As Integer = xm2 - xm1
        Dim y As Integer = ym2 - ym1
        Dim MyBitmap As New Bitmap(x, y)
        gr = Graphics.FromImage(MyBitmap)

        gr.CopyFromScreen(New Drawing.Point(xm1, ym1), New Drawing.Point(0, 0), New Size(x, y))
        SaveFileDialog1.Filter = "Jpeg Image|*.jpg"
        SaveFileDialog1.Title = "Εξαγωγή γεωαναφερμένης εικόνας..."
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then GoTo Cleanup
        MyBitmap.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
        ' The text boxes are converted to numbers implicitly. With x1=1000, x2=1500, xm1=100 and
        ' xm2=600, a is 500/500 = 1. With y1=2000, y2=1600, ym1=100 and ym2=500, e1 is -400/400 =
        ' -1.
        a = (x2.Text - x1.Text) / (xm2 - xm1)
        e1 = (y2.Text - y1.Text) / (ym2 - ym1)
        b = 0
        d = 0
        ' The first point's map coordinates are tied to bitmap pixel (0, 0), and the rotation
        ' terms b and d stay 0.
        c = x1.Text
        f = y1.Text
        path1 = SaveFileDialog1.FileName
        ' Dropping the last character and appending w turns map.jpg into map.jpw beside the image.
        path1 = path1.Remove(path1.Length - 1)
        Dim Sw As New StreamWriter(path1 & "w")
        ' Each value goes on its own line in the invariant culture, so decimals use a period
        ' whatever the system locale.
        Sw.WriteLine(a.ToString(Globalization.CultureInfo.InvariantCulture))
        Sw.WriteLine(b)
        Sw.WriteLine(d)
        Sw.WriteLine(e1.ToString(Globalization.CultureInfo.InvariantCulture))
        Sw.WriteLine(c.ToString(Globalization.CultureInfo.InvariantCulture))
        Sw.WriteLine(f.ToString(Globalization.CultureInfo.InvariantCulture))
        Sw.Close()
        GoTo Cleanup

Failed:
        MsgBox("Η εξαγωγή απέτυχε: " & Err.Description, MsgBoxStyle.Exclamation)
' Reached on success, on cancel and on failure. Either object may still be Nothing if the failure
' came before it was created.
Cleanup:
        If gr IsNot Nothing Then gr.Dispose()
        If MyBitmap IsNot Nothing Then MyBitmap.Dispose()
    End Sub


    Private Sub ortho_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDoubleClick
        Me.CenterToScreen()

    End Sub

    Private Sub SuppressScriptErrorsOnly(ByVal browser As WebBrowser)
        ' Ensure that ScriptErrorsSuppressed is set to true.
        browser.ScriptErrorsSuppressed = True

        AddHandler browser.DocumentCompleted, AddressOf browser_DocumentCompleted
    End Sub

    Private Sub browser_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
    End Sub

    Private Sub Window_Error(ByVal sender As Object, ByVal e As HtmlElementErrorEventArgs)
        ' Ignore the error and suppress the error dialog box.
        e.Handled = True
    End Sub

    Private Sub ortho_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.WebBrowser1.Location = New Point(3, -90)
        ' The browser follows the form's size but is larger than it. A 1650 by 1005 form gives a
        ' 2362 by 1051 browser, placed 90 pixels above the top.
        Me.WebBrowser1.Size = New Size(Me.Size.Width * 2362 / 1650, Me.Size.Height * 1051 / 1005)
    End Sub
End Class
