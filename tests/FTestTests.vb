Imports System.Drawing.Imaging
Imports System.IO
Imports TestImages

Public Class FTestTests
    ' Seven images, told apart by width (10 to 16 pixels), .png and .jpg by turns.
    Private Shared Function MakeImages() As String()
        ' Images go to a fixed folder under the temp path, and each call writes the same seven
        ' file names there.
        Dim dir = Path.Combine(Path.GetTempPath(), "TestImages.Tests")
        Directory.CreateDirectory(dir)
        Dim paths As New List(Of String)
        For i = 0 To 6
            Dim file = Path.Combine(dir, "img" & i & If(i Mod 2 = 0, ".png", ".jpg"))
            Using bmp As New Bitmap(10 + i, 8)
                bmp.Save(file, If(i Mod 2 = 0, ImageFormat.Png, ImageFormat.Jpeg))
            End Using
            paths.Add(file)
        Next
        Return paths.ToArray()
    End Function

    ' Clicks New and answers the real dialog: types the quoted paths and clicks Open, or clicks Cancel when paths is Nothing.
    Private Shared Sub ClickNew(form As FTest, paths As String())
        ' The timer is started before the click so that its ticks, raised on the UI thread, can
        ' reach the dialog while the click is still being handled.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Any open form other than the main window is taken to be the file dialog.
                Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                If dialog Is Nothing Then Return
                ' Stopping first keeps a later tick from acting on the dialog a second time.
                timer.Stop()
                If paths IsNot Nothing Then dialog.ActiveControl.Text = String.Join(" ", paths.Select(Function(p) """" & p & """"))
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = If(paths Is Nothing, "Cancel", "Open")).PerformClick()
            End Sub
        timer.Start()
        ' The timer is disposed only after PerformClick returns.
        CType(form.Controls("btnNeworAdds"), Button).PerformClick()
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub StartOpensTheMainWindowAndKeepsRunning()
        ' The built assembly runs under mono in its own process, so the test sees real start-up.
        Using program = Process.Start("mono", """" & GetType(FTest).Assembly.Location & """")
            Try
                ' WaitForExit returning False after 4 seconds means the program was still running.
                Assert.False(program.WaitForExit(4000), "the program exited by itself")
            Finally
                ' Killing in Finally stops a failed assertion from leaving the process running.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewLaysOutTheFirstSixImagesThreeColumnsByTwoRows()
        Using form As New FTest()
            form.Show()
            Dim images = MakeImages()
            ClickNew(form, images)
            Dim panel = form.Controls("Panel3")
            Dim area = panel.ClientRectangle
            ' For a 300 by 200 area, w and h are both 100, so picture 4 (column 1, row 1) is
            ' expected at (100, 100).
            Dim w = CInt(area.Width / 3), h = CInt(area.Height / 2)
            Dim pictures = panel.Controls.OfType(Of PictureBox).ToList()
            Assert.Equal(6, pictures.Count)
            For i = 0 To 5
                Assert.Equal(New Rectangle(area.Left + (i Mod 3) * w, area.Top + (i \ 3) * h, w, h), pictures(i).Bounds)
                ' Width 10 + i shows which image each box holds, so this also checks file order.
                Assert.Equal(10 + i, pictures(i).Image.Width)
                Assert.Equal(PictureBoxSizeMode.StretchImage, pictures(i).SizeMode)
            Next
            ' A second New shows only the newly chosen images.
            ClickNew(form, images.Skip(5).ToArray())
            Assert.Equal({15, 16}, panel.Controls.OfType(Of PictureBox).Select(Function(p) p.Image.Width))
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesThePanelAsItWas()
        Using form As New FTest()
            form.Show()
            Dim panel = form.Controls("Panel3")
            ClickNew(form, MakeImages().Take(2).ToArray())
            ' This is a list of the same control instances, so the check below compares identity
            ' and order.
            Dim before = panel.Controls.Cast(Of Control).ToList()
            ClickNew(form, Nothing)
            Assert.Equal(before, panel.Controls.Cast(Of Control).ToList())
        End Using
    End Sub
End Class
