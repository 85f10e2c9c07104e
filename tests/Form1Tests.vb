Public Class Form1Tests

    ' Opens the real window and clicks through it as a user would.
    Private ReadOnly form As New Form1

    Public Sub New()
        form.Show()
    End Sub

    Private Function Find(Of T As Control)(name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    Private Sub AddVector(magnitude As String, angle As String)
        Find(Of TextBox)("txtMag").Text = magnitude
        Find(Of TextBox)("txtAng").Text = angle
        Find(Of Button)("btnAdd").PerformClick()
    End Sub

    <Fact>
    Public Sub AddingAVectorListsItWithItsAngleWithin360()
        Dim btnAdd = Find(Of Button)("btnAdd")
        Find(Of TextBox)("txtMag").Text = "2"
        Assert.False(btnAdd.Enabled)
        Find(Of TextBox)("txtMag").Text = ""
        Find(Of TextBox)("txtAng").Text = "450"
        Assert.False(btnAdd.Enabled)

        AddVector("2", "450")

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

        lstVecs.SelectedIndex = 0
        Assert.True(btnRemove.Enabled)
        btnRemove.PerformClick()
        Assert.Equal(New Object() {"4, 90°"}, lstVecs.Items.Cast(Of Object)().ToArray())
        Assert.False(btnRemove.Enabled)
        Assert.True(Find(Of Button)("btnGet").Enabled)

        lstVecs.SelectedIndex = 0
        btnRemove.PerformClick()
        Assert.Empty(lstVecs.Items)
        Assert.False(Find(Of Button)("btnGet").Enabled)
    End Sub

    <Fact>
    Public Sub AddingTheVectorsInTheListFillsTheTable()
        AddVector("3", "0")
        AddVector("4", "90")

        Find(Of Button)("btnGet").PerformClick()

        Dim rows = CType(Find(Of DataGrid)("gridResult").DataSource, DataView).Table.Rows
        Assert.Equal(5, rows.Count)
        Assert.Equal({"A", "Ax = Acos0°", "Ay = Asin0°"}, rows(0).ItemArray)
        Assert.Equal({"B", "Bx = Bcos90°", "By = Bsin90°"}, rows(2).ItemArray)
        Assert.Equal({"R", "Rx = 3", "Ry = 4"}, rows(4).ItemArray)
    End Sub
End Class
