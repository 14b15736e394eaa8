Public Class FTest
    Dim explorer As New OpenFileDialog()
    ' 3 colums 2 rows
    Private Sub btnNeworAdds_Click(sender As Object, e As EventArgs) Handles btnNeworAdds.Click

        explorer.Multiselect = True ' Use Multiple select
        explorer.Filter = "Image File 1 |*.jpg|Image File 2 |*.png" 'Filter type file.

        Dim h, w, n, tp, lf As Integer
        If explorer.ShowDialog = Windows.Forms.DialogResult.Cancel Then
        Else
            ' The new choice replaces the pictures shown before; their images are released with them.
            For Each old As PictureBox In Panel3.Controls.OfType(Of PictureBox)().ToList()
                old.Image.Dispose()
                old.Dispose()
            Next
            n = explorer.FileNames.Count 'Number of Files

            ' Only the first six files fit the grid; the rest are ignored.
            If n > 6 Then
                n = 6
            End If

            ' CInt rounds the Double quotient, e.g. a client height of 251 gives 125.5, which
            ' rounds to 126.
            h = CInt(Panel3.ClientRectangle.Height / 2) 'High of the images
            w = CInt(Panel3.ClientRectangle.Width / 3) 'Width of the images

            For i As Integer = 0 To n - 1 'dynamic add
                Dim newpic As New PictureBox

                newpic.Height = h         'Height of the pic
                newpic.Width = w          'Width of the pic
                newpic.Parent = Panel3    ' I wanted all pic in the panel
                newpic.SizeMode = PictureBoxSizeMode.StretchImage   'Scale to the window
                With newpic               'Use with to modificator
                    ' i \ 3 is integer division, giving row 0 for pictures 0-2 and row 1 for 3-5;
                    ' e.g. i = 4 gives Top + h.
                    tp = Panel3.ClientRectangle.Top + (i \ 3) * h   'Formula to keeps the position 3 colums 2 rows
                    ' The column is i mod 3, so pictures 3-5 start again at the left edge.
                    If i > 2 Then
                        lf = Panel3.ClientRectangle.Left + (i - 3) * w  'Formula to keeps the position 3 colums 2 rows
                    Else
                        lf = Panel3.ClientRectangle.Left + i * w        'Formula to keeps the position 3 colums 2 rows
                    End If

                    .Top = tp        'Top
                    .Left = lf       'Left
                End With

                newpic.Image = Image.FromFile(explorer.FileNames(i))   'Load the images
                Panel3.Controls.Add(newpic)                            'Add the Pic to the Panel
            Next

        End If

    End Sub
End Class
