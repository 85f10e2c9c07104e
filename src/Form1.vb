''' <summary>
''' Sums a list of two-dimensional vectors, each entered as a magnitude and an angle, and shows the
''' resultant as a drawing and as worked equations. Each added vector is kept in lstVecs as text of
''' the form "magnitude, angle°", and that text is the only store. btnGet_Click and CreateDataSource
''' both parse it back, so the format written in btnAdd_Click must match their Split calls. The
''' text-box handlers enable btnAdd, and adding or removing entries turns btnGet on or off.
''' btnGet_Click redraws the axes through drawGrid, plots every vector and the resultant from the
''' centre of picResult, names the compass direction, fills gridResult from CreateDataSource and
''' writes the formulas into picResultWork.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread; Main runs the message loop
    ''' until Form1 closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' 向向量列表添加新的向量

        ' 标准化角度值
        Dim Ang As Double = CDbl(txtAng.Text) Mod 360
        ' VB Mod keeps the sign of the dividend, so 400 becomes 40 but -30 stays -30; the list
        ' stores the reduced value.
        Dim Mag As Double = CDbl(txtMag.Text)

        ' 向向量列表中添加向量
        lstVecs.Items.Add(Mag & ", " & Ang & "°")

        ' 为下一值做好准备
        txtAng.Text = ""
        ' Clearing the boxes fires their TextChanged handlers, which also keep btnAdd disabled
        ' until both boxes hold numbers again.
        txtMag.Text = ""
        txtMag.Focus()
        btnAdd.Enabled = False
        btnGet.Enabled = (lstVecs.Items.Count > 0)
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        ' 计算结果及部分结果

        ' 通过向量求解的方法，将向量化成水平和垂直分量

        Dim i As Integer

        ' Declarations 声明
        Dim HCompTot As Double
        Dim VCompTot As Double
        Dim Amt As Double
        Dim Ang As Double
        Dim Dir As String
        ' Width in degrees of the band around 0, 90, 180 and 270 that is named as a plain compass
        ' point; for example, 89.97 reads "North".
        Dim Tolerance As Double = 0.05
        Dim PainterVector As New System.Drawing.Pen(Color.Black)

        ' 绘图坐标系的零点位置
        Dim PrevX As Integer = picResult.Width / 2
        Dim PrevY As Integer = picResult.Height / 2

        Dim NewX As Double
        Dim NewY As Double

        drawGrid()

        ' Draw Vectors   绘制向量
        For i = 0 To lstVecs.Items.Count - 1
            With lstVecs.Items
                ' The text between ", " and "°" is the angle in degrees. Dividing by 180/π, with π
                ' computed as 4·atan(1), gives radians for Cos and Sin.
                Ang = CDbl(Split(.Item(i), ", ")(1).Split("°"c)(0)) / (180 / (4 * Math.Atan(1)))
                Amt = CDbl(Split(.Item(i), ", ")(0))
            End With

            HCompTot += Amt * Math.Cos(Ang)
            VCompTot += Amt * Math.Sin(Ang)

            NewX = PrevX + Amt * Math.Cos(Ang)
            NewY = PrevY - Amt * Math.Sin(Ang)

            ' PrevX and PrevY are never updated, so every vector starts at the origin.
            picResult.CreateGraphics.DrawLine(PainterVector, PrevX, PrevY, CInt(NewX), CInt(NewY))
        Next
        ' Draw Resulting Vector 绘制结果向量
        PainterVector.Color = Color.Blue
        picResult.CreateGraphics.DrawLine(PainterVector, PrevX, PrevY, CInt(PrevX + HCompTot), CInt(PrevY - VCompTot))

        ' Calculate result's measure   计算结果向量的大小值
        Amt = Math.Sqrt(HCompTot ^ 2 + VCompTot ^ 2)

        ' Calculate result's angle 计算结果向量的角度值

        If Math.Abs(HCompTot) < 0.00001 Then ' 计算 tan 值会使 X=0 时出现错误
            Ang = IIf(VCompTot > 0, 90, 270)
        End If
        If Math.Abs(HCompTot) > 0.00001 Then
            ' Atan of the absolute ratio gives a reference angle from 0 to 90°, and the quadrant
            ' rules below turn it into an angle from East. Example: H=-3 and V=4 give 53.13, then
            ' 180-53.13 = 126.87.
            Ang = Math.Atan(Math.Abs(VCompTot / HCompTot)) * (180 / (4 * Math.Atan(1)))
        End If

        ' 转变角度到（0-360 范围内）
        If (HCompTot > 0.00001 And VCompTot < 0) Then Ang = 360 - Ang ' 结果向量是东偏南向量
        If (HCompTot < -0.00001 And VCompTot > 0) Then Ang = 180 - Ang ' 结果向量是西偏北向量
        If (HCompTot < -0.00001 And VCompTot < 0) Then Ang += 180 ' 结果向量是西偏南向量
        ' The angle from East (0 to 360), kept for the worked equations before the compass names reduce Ang.
        Dim ResultAng As Double = Ang

        If (Ang < Tolerance) Or (360 - Ang < Tolerance) Then Dir = "East"
        If (Ang >= Tolerance And Ang <= 90 - Tolerance) Then Dir = "° North of East"
        If Math.Abs(Ang - 90) < Tolerance Then Dir = "North"
        ' Compass names are measured from the nearer East or West axis, so Ang is reduced here;
        ' 126.87 becomes 53.13 "° North of West". The later tests cannot match, because the
        ' reduced value stays below 90.
        If (Ang >= 90 + Tolerance And Ang <= 180 - Tolerance) Then Ang = 180 - Ang : Dir = "° North of West"
        If (Math.Abs(180 - Ang) < Tolerance) Then Dir = "West"
        If (Ang >= 180 + Tolerance And Ang <= 270 - Tolerance) Then Ang = Ang - 180 : Dir = "° South of West"
        If Math.Abs(270 - Ang) < Tolerance Then Dir = "South"
        If (Ang >= 270 + Tolerance And Ang <= 360 - Tolerance) Then Ang = 360 - Ang : Dir = "° South of East"

        Ang = Math.Abs(Math.Round(Ang, 2))

        Dim TextFont As New Font("courier new", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        ' PrevY*2 is about the height of picResult, so the label sits 20 pixels above its bottom
        ' edge.
        picResult.CreateGraphics.DrawString(Math.Round(Amt, 2) & ", " & Ang & Dir, TextFont, Brushes.Black, 20, PrevY * 2 - 20)

        ' Display Text Results
        gridResult.DataSource = CreateDataSource(HCompTot, VCompTot)

        ' In-line Equations 详细的结果
        TextFont = New Font("times new roman", 14, FontStyle.Regular, GraphicsUnit.Pixel)
        ' The tangent line shows Atan(y/x) directly, in the range -90 to 90, so it can differ from
        ' the last line, which uses ResultAng. In the example, it shows -53.13 while the result
        ' shows 126.87°.
        picResultWork.CreateGraphics.Clear(picResultWork.BackColor)
        picResultWork.CreateGraphics.DrawString("R=(Rx²+Ry²)" & vbLf & _
                                                "R=" & Math.Round(Math.Sqrt(HCompTot ^ 2 + VCompTot ^ 2), 2) & vbLf & _
                                                "¤ = tan-1(y/x)" & vbLf & _
                                                "¤ = " & Math.Round(Math.Atan(VCompTot / HCompTot) * (180 / (4 * Math.Atan(1))), 2) & vbLf & _
                                                "R = " & Math.Round(Math.Sqrt(HCompTot ^ 2 + VCompTot ^ 2), 2) & _
                                                ", " & Math.Round(ResultAng, 2) & "°", TextFont, Brushes.Black, 5, 10)

    End Sub

    ''' <summary>
    ''' Builds the worked table for gridResult: a symbolic row and a numeric row for each list
    ''' entry, then an R row with the totals x and y passed in by btnGet_Click. It parses lstVecs
    ''' again, so its parsing must match btnGet_Click. The DataView is returned as the ICollection
    ''' that the grid binds to.
    ''' </summary>
    Function CreateDataSource(ByVal x As Double, ByVal y As Double) As ICollection
        ' 创建数据表并填充数据行

        Dim table As New DataTable()
        Dim row As DataRow

        ' 创建数据列
        table.Columns.Add(New DataColumn(" "))
        table.Columns.Add(New DataColumn("X"))
        table.Columns.Add(New DataColumn("Y"))

        ' 输出值的结果
        Dim i As Integer
        Dim Vector As String
        Dim Amt As Double, Ang As Double, CompX As Double, CompY As Double
        ' 输出向量，并为其命名 A-Z
        For i = 0 To lstVecs.Items.Count - 1
            With lstVecs.Items
                Ang = CDbl(Split(.Item(i), ", ")(1).Split("°"c)(0)) / (180 / (4 * Math.Atan(1)))
                Amt = CDbl(Split(.Item(i), ", ")(0))
            End With

            CompX = Amt * Math.Cos(Ang)
            CompY = Amt * Math.Sin(Ang)

            ' Character code 65 plus the index, so entry 0 is A and entry 1 is B.
            Vector = Chr(i + 65) ' 'Vector' 表示第 'i' 个向量

            ' Add vector names to data grid 添加向量到数据表格

            row = table.NewRow
            row(0) = Vector
            row(1) = Vector & "x = " & Vector & "cos" & Math.Round(Ang * (180 / (4 * Math.Atan(1))), 2) & "°"
            row(2) = Vector & "y = " & Vector & "sin" & Math.Round(Ang * (180 / (4 * Math.Atan(1))), 2) & "°"
            table.Rows.Add(row)

            row = table.NewRow
            row(0) = ""
            ' The components are shown unrounded, while the angles in the row above are rounded to
            ' two places.
            row(1) = "= " & CompX
            row(2) = "= " & CompY
            table.Rows.Add(row)
        Next

        row = table.NewRow
        row(0) = "R"
        row(1) = "Rx = " & x
        row(2) = "Ry = " & y
        table.Rows.Add(row)

        ' 创建视图
        Dim view As New DataView(table)

        ' 返回数据绑定

        Return view
    End Function

    ''' <summary>
    ''' Clears picResult and draws grey axes through its centre, the same point that btnGet_Click
    ''' uses as the origin.
    ''' </summary>
    Public Sub drawGrid()
        ' 向画布绘制坐标系

        Dim PainterGrid As New System.Drawing.Pen(Color.Gray)
        With picResult
            .CreateGraphics.Clear(picResult.BackColor)
            .CreateGraphics.DrawLine(PainterGrid, CInt(.Width / 2), 0, CInt(.Width / 2), .Height)
            .CreateGraphics.DrawLine(PainterGrid, 0, CInt(.Height / 2), .Width, CInt(.Height / 2))
        End With
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' 从向量列表中移除所选中的向量

        lstVecs.Items.RemoveAt(lstVecs.SelectedIndex)
        btnGet.Enabled = (lstVecs.Items.Count > 0)
        btnRemove.Enabled = False
    End Sub

    Private Sub lstVecs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVecs.SelectedIndexChanged
        ' 列表值被改变事件

        ' 从列表中选择了一个值，所以“移除”按钮变成可用的状态
        btnRemove.Enabled = True
    End Sub

    Private Sub txtMag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMag.TextChanged
        ' 文本区域值发生改变事件
        ' 当文本框中都是数值时，将会启用可用的按钮
        btnAdd.Enabled = (IsNumeric(txtMag.Text) And IsNumeric(txtAng.Text))
    End Sub

    Private Sub txtAng_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAng.TextChanged
        ' 文本区域值发生改变事件
        ' 当文本框中都是数值时，将会启用可用的按钮
        btnAdd.Enabled = (IsNumeric(txtMag.Text) And IsNumeric(txtAng.Text))
    End Sub
End Class
