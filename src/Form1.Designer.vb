Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents picResultWork As System.Windows.Forms.PictureBox
    Friend WithEvents gridResult As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnGet = New System.Windows.Forms.Button
        Me.lstVecs = New System.Windows.Forms.ListBox
        Me.txtMag = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAng = New System.Windows.Forms.TextBox
        Me.picResult = New System.Windows.Forms.PictureBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gridResult = New System.Windows.Forms.DataGrid
        Me.picResultWork = New System.Windows.Forms.PictureBox
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vector magnitude:"
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.Location = New System.Drawing.Point(16, 176)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(136, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Add Vector to List"
        '
        'btnGet
        '
        Me.btnGet.Enabled = False
        Me.btnGet.Location = New System.Drawing.Point(16, 240)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(136, 24)
        Me.btnGet.TabIndex = 5
        Me.btnGet.Text = "Add Vectors In List"
        '
        'lstVecs
        '
        Me.lstVecs.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVecs.ItemHeight = 14
        Me.lstVecs.Location = New System.Drawing.Point(16, 80)
        Me.lstVecs.Name = "lstVecs"
        Me.lstVecs.Size = New System.Drawing.Size(128, 88)
        Me.lstVecs.TabIndex = 3
        Me.lstVecs.TabStop = False
        '
        'txtMag
        '
        Me.txtMag.Location = New System.Drawing.Point(112, 16)
        Me.txtMag.Name = "txtMag"
        Me.txtMag.Size = New System.Drawing.Size(32, 20)
        Me.txtMag.TabIndex = 0
        Me.txtMag.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Angle Measure:"
        '
        'txtAng
        '
        Me.txtAng.Location = New System.Drawing.Point(112, 48)
        Me.txtAng.MaxLength = 3
        Me.txtAng.Name = "txtAng"
        Me.txtAng.Size = New System.Drawing.Size(32, 20)
        Me.txtAng.TabIndex = 1
        Me.txtAng.Text = ""
        '
        'picResult
        '
        Me.picResult.Location = New System.Drawing.Point(168, 184)
        Me.picResult.Name = "picResult"
        Me.picResult.Size = New System.Drawing.Size(312, 216)
        Me.picResult.TabIndex = 12
        Me.picResult.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Location = New System.Drawing.Point(16, 208)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(136, 24)
        Me.btnRemove.TabIndex = 3
        Me.btnRemove.Text = "Remove Vector from List"
        '
        'gridResult
        '
        Me.gridResult.AllowSorting = False
        Me.gridResult.DataMember = ""
        Me.gridResult.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gridResult.Location = New System.Drawing.Point(168, 16)
        Me.gridResult.Name = "gridResult"
        Me.gridResult.ReadOnly = True
        Me.gridResult.Size = New System.Drawing.Size(312, 160)
        Me.gridResult.TabIndex = 13
        '
        'picResultWork
        '
        Me.picResultWork.Location = New System.Drawing.Point(16, 272)
        Me.picResultWork.Name = "picResultWork"
        Me.picResultWork.Size = New System.Drawing.Size(144, 128)
        Me.picResultWork.TabIndex = 14
        Me.picResultWork.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 413)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picResultWork, Me.gridResult, Me.btnRemove, Me.picResult, Me.txtAng, Me.Label2, Me.txtMag, Me.lstVecs, Me.btnGet, Me.btnAdd, Me.Label1})
        Me.Name = "Form1"
        Me.Text = "Add Vectors"
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picResult As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnGet As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lstVecs As System.Windows.Forms.ListBox
    Friend WithEvents txtMag As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAng As System.Windows.Forms.TextBox
End Class
