<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbInput = New System.Windows.Forms.TextBox
        Me.btnSelect = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbMaxMapsFound = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbMapNum = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbMapName = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbWest = New System.Windows.Forms.TextBox
        Me.tbSouth = New System.Windows.Forms.TextBox
        Me.tbEast = New System.Windows.Forms.TextBox
        Me.tbNorth = New System.Windows.Forms.TextBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.cbClouds = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Output Folder:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbInput
        '
        Me.tbInput.Location = New System.Drawing.Point(101, 12)
        Me.tbInput.Name = "tbInput"
        Me.tbInput.ReadOnly = True
        Me.tbInput.Size = New System.Drawing.Size(281, 20)
        Me.tbInput.TabIndex = 1
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(388, 12)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 20)
        Me.btnSelect.TabIndex = 2
        Me.btnSelect.Text = "&Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Maps Found:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbMaxMapsFound
        '
        Me.tbMaxMapsFound.Location = New System.Drawing.Point(101, 63)
        Me.tbMaxMapsFound.Name = "tbMaxMapsFound"
        Me.tbMaxMapsFound.ReadOnly = True
        Me.tbMaxMapsFound.Size = New System.Drawing.Size(68, 20)
        Me.tbMaxMapsFound.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Map Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbMapNum
        '
        Me.tbMapNum.Location = New System.Drawing.Point(101, 89)
        Me.tbMapNum.MaxLength = 5
        Me.tbMapNum.Name = "tbMapNum"
        Me.tbMapNum.Size = New System.Drawing.Size(68, 20)
        Me.tbMapNum.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Map Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbMapName
        '
        Me.tbMapName.Location = New System.Drawing.Point(101, 143)
        Me.tbMapName.MaxLength = 16
        Me.tbMapName.Name = "tbMapName"
        Me.tbMapName.Size = New System.Drawing.Size(156, 20)
        Me.tbMapName.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbWest)
        Me.GroupBox1.Controls.Add(Me.tbSouth)
        Me.GroupBox1.Controls.Add(Me.tbEast)
        Me.GroupBox1.Controls.Add(Me.tbNorth)
        Me.GroupBox1.Location = New System.Drawing.Point(263, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Contiguous Maps"
        '
        'tbWest
        '
        Me.tbWest.Location = New System.Drawing.Point(6, 45)
        Me.tbWest.MaxLength = 3
        Me.tbWest.Name = "tbWest"
        Me.tbWest.Size = New System.Drawing.Size(68, 20)
        Me.tbWest.TabIndex = 3
        '
        'tbSouth
        '
        Me.tbSouth.Location = New System.Drawing.Point(63, 74)
        Me.tbSouth.MaxLength = 3
        Me.tbSouth.Name = "tbSouth"
        Me.tbSouth.Size = New System.Drawing.Size(68, 20)
        Me.tbSouth.TabIndex = 2
        '
        'tbEast
        '
        Me.tbEast.Location = New System.Drawing.Point(126, 45)
        Me.tbEast.MaxLength = 3
        Me.tbEast.Name = "tbEast"
        Me.tbEast.Size = New System.Drawing.Size(68, 20)
        Me.tbEast.TabIndex = 1
        '
        'tbNorth
        '
        Me.tbNorth.Location = New System.Drawing.Point(63, 19)
        Me.tbNorth.MaxLength = 3
        Me.tbNorth.Name = "tbNorth"
        Me.tbNorth.Size = New System.Drawing.Size(68, 20)
        Me.tbNorth.TabIndex = 0
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(161, 169)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(75, 23)
        Me.btnGo.TabIndex = 10
        Me.btnGo.Text = "&Go!"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(242, 169)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'cbClouds
        '
        Me.cbClouds.Location = New System.Drawing.Point(389, 169)
        Me.cbClouds.Name = "cbClouds"
        Me.cbClouds.Size = New System.Drawing.Size(86, 23)
        Me.cbClouds.TabIndex = 12
        Me.cbClouds.Text = "&Clouds Map"
        Me.cbClouds.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Location = New System.Drawing.Point(15, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Build 1/10/12"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 198)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbClouds)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbMapName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbMapNum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbMaxMapsFound)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.tbInput)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xeen Map Discombobulator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbInput As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbMaxMapsFound As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbMapNum As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbMapName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbWest As System.Windows.Forms.TextBox
    Friend WithEvents tbSouth As System.Windows.Forms.TextBox
    Friend WithEvents tbEast As System.Windows.Forms.TextBox
    Friend WithEvents tbNorth As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cbClouds As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
