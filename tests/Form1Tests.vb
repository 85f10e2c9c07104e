''' <summary>
''' Drives a live Form1 in xUnit tests by setting its text boxes, clicking its buttons and checking
''' the list, grid and screen it shows. xUnit builds a new instance for each test, so each test
''' starts from its own freshly shown form. Helpers look up controls by name and enter a vector, and
''' the final test compares captured screen pixels with expected text.
''' </summary>
Public Class Form1Tests

    ' Opens the real window and clicks through it as a user would.
    Private ReadOnly form As New Form1

    Public Sub New()
        form.Show()
        Application.DoEvents() ' paints the window, so that what the form draws later stays on screen
    End Sub

    Private Function Find(Of T As Control)(name As String) As T
        ' Looks only among the form's direct children, by Name.
        Return CType(form.Controls(name), T)
    End Function

    Private Sub AddVector(magnitude As String, angle As String)
        Find(Of TextBox)("txtMag").Text = magnitude
        Find(Of TextBox)("txtAng").Text = angle
        Find(Of Button)("btnAdd").PerformClick()
    End Sub

    <Fact>
    Public Sub AddingAVectorListsItWithItsAngleWithin360()
        ' The Add button stays disabled with either box empty or with a non-numeric magnitude.
        Dim btnAdd = Find(Of Button)("btnAdd")
        Find(Of TextBox)("txtMag").Text = "2"
        Assert.False(btnAdd.Enabled)
        Find(Of TextBox)("txtMag").Text = ""
        Find(Of TextBox)("txtAng").Text = "450"
        Assert.False(btnAdd.Enabled)
        Find(Of TextBox)("txtMag").Text = "two"
        Assert.False(btnAdd.Enabled)

        AddVector("2", "450")

        ' 450° is listed as 90°, since 450 − 360 = 90.
        Assert.Equal(New Object() {"2, 90°"}, Find(Of ListBox)("lstVecs").Items.Cast(Of Object)().ToArray())
        Assert.Equal("", Find(Of TextBox)("txtMag").Text)
        Assert.Equal("", Find(Of TextBox)("txtAng").Text)
        Assert.True(Find(Of Button)("btnGet").Enabled)
    End Sub

    <Fact>
    Public Sub RemovingAVectorTakesTheSelectedItem()
        AddVector("3", "0")
        AddVector("4", "90")
        Dim lstVecs = Find(Of ListBox)("lstVecs")
        Dim btnRemove = Find(Of Button)("btnRemove")

        ' Selecting an item enables Remove, and removing it leaves nothing selected, so Remove is
        ' disabled again.
        lstVecs.SelectedIndex = 0
        Assert.True(btnRemove.Enabled)
        btnRemove.PerformClick()
        Assert.Equal(New Object() {"4, 90°"}, lstVecs.Items.Cast(Of Object)().ToArray())
        Assert.False(btnRemove.Enabled)
        ' Get stays enabled while at least one vector remains and is disabled once the list is
        ' empty.
        Assert.True(Find(Of Button)("btnGet").Enabled)

        lstVecs.SelectedIndex = 0
        btnRemove.PerformClick()
        Assert.Empty(lstVecs.Items)
        Assert.False(Find(Of Button)("btnGet").Enabled)
    End Sub

    <Fact>
    Public Sub AddingTheVectorsInTheListFillsTheTableAndWritesTheEquations()
        AddVector("3", "180")
        ' Clicking Get with one vector before adding another checks that the second click rebuilds
        ' the table with both vectors.
        Find(Of Button)("btnGet").PerformClick()
        AddVector("4", "90")

        Find(Of Button)("btnGet").PerformClick()

        Dim rows = CType(Find(Of DataGrid)("gridResult").DataSource, DataView).Table.Rows
        Assert.Equal(5, rows.Count)
        Assert.Equal({"A", "Ax = Acos180°", "Ay = Asin180°"}, rows(0).ItemArray)
        Assert.Equal({"B", "Bx = Bcos90°", "By = Bsin90°"}, rows(2).ItemArray)
        ' Rx = 3·cos180° = −3 and Ry = 4·sin90° = 4, so R = 5, and tan⁻¹(4/−3) = −53.13°, plus
        ' 180° gives 126.87°.
        Assert.Equal({"R", "Rx = -3", "Ry = 4"}, rows(4).ItemArray)

        ' The equations are only drawn, so the screen is matched with the expected text drawn into a bitmap.
        Dim work = Find(Of PictureBox)("picResultWork")
        Dim shown As New Bitmap(work.Width, work.Height), expected As New Bitmap(work.Width, work.Height)
        Using g = Graphics.FromImage(shown)
            ' CopyFromScreen reads whatever is on screen, so the window must be visible and
            ' uncovered here.
            g.CopyFromScreen(work.PointToScreen(Point.Empty), Point.Empty, work.Size)
        End Using
        Using g = Graphics.FromImage(expected)
            g.Clear(work.BackColor)
            g.DrawString("R=(Rx²+Ry²)" & vbLf & "R=5" & vbLf & "¤ = tan-1(y/x)" & vbLf & "¤ = -53.13" & vbLf & "R = 5, 126.87°",
                        New Font("times new roman", 14, FontStyle.Regular, GraphicsUnit.Pixel), Brushes.Black, 5, 10)
        End Using
        For x = 0 To work.Width - 1
            For y = 0 To work.Height - 1
                Assert.Equal(expected.GetPixel(x, y), shown.GetPixel(x, y))
            Next
        Next
    End Sub
End Class
