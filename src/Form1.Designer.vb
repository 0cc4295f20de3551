<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.butChange = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chbSubfolders = New System.Windows.Forms.CheckBox
        Me.butOpenFile = New System.Windows.Forms.Button
        Me.butOpenFolder = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOpen = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.L7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtADD2 = New System.Windows.Forms.TextBox
        Me.txtADD1 = New System.Windows.Forms.TextBox
        Me.rbADD3 = New System.Windows.Forms.RadioButton
        Me.rbADD2 = New System.Windows.Forms.RadioButton
        Me.rbADD1 = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.butSaveFolder = New System.Windows.Forms.Button
        Me.txtSave = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chbTIFF = New System.Windows.Forms.CheckBox
        Me.chbPNG = New System.Windows.Forms.CheckBox
        Me.chbJPEG = New System.Windows.Forms.CheckBox
        Me.chbGIF = New System.Windows.Forms.CheckBox
        Me.chbBMP = New System.Windows.Forms.CheckBox
        Me.chbAll = New System.Windows.Forms.CheckBox
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.butExit = New System.Windows.Forms.Button
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'butChange
        '
        Me.butChange.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.butChange.ForeColor = System.Drawing.Color.Red
        Me.butChange.Location = New System.Drawing.Point(12, 361)
        Me.butChange.Name = "butChange"
        Me.butChange.Size = New System.Drawing.Size(241, 46)
        Me.butChange.TabIndex = 0
        Me.butChange.Text = "转换"
        Me.butChange.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chbSubfolders)
        Me.GroupBox2.Controls.Add(Me.butOpenFile)
        Me.GroupBox2.Controls.Add(Me.butOpenFolder)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtOpen)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(508, 74)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "打开"
        '
        'chbSubfolders
        '
        Me.chbSubfolders.AutoSize = True
        Me.chbSubfolders.Location = New System.Drawing.Point(71, 49)
        Me.chbSubfolders.Name = "chbSubfolders"
        Me.chbSubfolders.Size = New System.Drawing.Size(96, 16)
        Me.chbSubfolders.TabIndex = 4
        Me.chbSubfolders.Text = "包含字文件夹"
        Me.chbSubfolders.UseVisualStyleBackColor = True
        '
        'butOpenFile
        '
        Me.butOpenFile.Location = New System.Drawing.Point(420, 21)
        Me.butOpenFile.Name = "butOpenFile"
        Me.butOpenFile.Size = New System.Drawing.Size(76, 23)
        Me.butOpenFile.TabIndex = 3
        Me.butOpenFile.Text = "打开"
        Me.butOpenFile.UseVisualStyleBackColor = True
        '
        'butOpenFolder
        '
        Me.butOpenFolder.Location = New System.Drawing.Point(344, 21)
        Me.butOpenFolder.Name = "butOpenFolder"
        Me.butOpenFolder.Size = New System.Drawing.Size(70, 23)
        Me.butOpenFolder.TabIndex = 2
        Me.butOpenFolder.Text = "浏览..."
        Me.butOpenFolder.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "打开路径:"
        '
        'txtOpen
        '
        Me.txtOpen.Enabled = False
        Me.txtOpen.Location = New System.Drawing.Point(71, 22)
        Me.txtOpen.Name = "txtOpen"
        Me.txtOpen.Size = New System.Drawing.Size(267, 21)
        Me.txtOpen.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.L7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtADD2)
        Me.GroupBox3.Controls.Add(Me.txtADD1)
        Me.GroupBox3.Controls.Add(Me.rbADD3)
        Me.GroupBox3.Controls.Add(Me.rbADD2)
        Me.GroupBox3.Controls.Add(Me.rbADD1)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.butSaveFolder)
        Me.GroupBox3.Controls.Add(Me.txtSave)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.chbTIFF)
        Me.GroupBox3.Controls.Add(Me.chbPNG)
        Me.GroupBox3.Controls.Add(Me.chbJPEG)
        Me.GroupBox3.Controls.Add(Me.chbGIF)
        Me.GroupBox3.Controls.Add(Me.chbBMP)
        Me.GroupBox3.Controls.Add(Me.chbAll)
        Me.GroupBox3.Controls.Add(Me.pb1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 174)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(508, 181)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "保存"
        '
        'L7
        '
        Me.L7.AutoSize = True
        Me.L7.Location = New System.Drawing.Point(294, 138)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(0, 12)
        Me.L7.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(213, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(251, 12)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "(比如:某文件.BMP,会被存为:某文件_BAK.BMP)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(213, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(257, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "(比如:某文件.BMP,会被存为:_BAK_某文件.BMP)"
        '
        'txtADD2
        '
        Me.txtADD2.Location = New System.Drawing.Point(148, 103)
        Me.txtADD2.Name = "txtADD2"
        Me.txtADD2.Size = New System.Drawing.Size(55, 21)
        Me.txtADD2.TabIndex = 23
        Me.txtADD2.Text = "_BAK"
        '
        'txtADD1
        '
        Me.txtADD1.Location = New System.Drawing.Point(147, 75)
        Me.txtADD1.Name = "txtADD1"
        Me.txtADD1.Size = New System.Drawing.Size(55, 21)
        Me.txtADD1.TabIndex = 22
        Me.txtADD1.Text = "BAK_"
        '
        'rbADD3
        '
        Me.rbADD3.AutoSize = True
        Me.rbADD3.Location = New System.Drawing.Point(84, 127)
        Me.rbADD3.Name = "rbADD3"
        Me.rbADD3.Size = New System.Drawing.Size(71, 16)
        Me.rbADD3.TabIndex = 21
        Me.rbADD3.TabStop = True
        Me.rbADD3.Text = "直接覆盖"
        Me.rbADD3.UseVisualStyleBackColor = True
        '
        'rbADD2
        '
        Me.rbADD2.AutoSize = True
        Me.rbADD2.Location = New System.Drawing.Point(84, 103)
        Me.rbADD2.Name = "rbADD2"
        Me.rbADD2.Size = New System.Drawing.Size(59, 16)
        Me.rbADD2.TabIndex = 20
        Me.rbADD2.TabStop = True
        Me.rbADD2.Text = "加后辍"
        Me.rbADD2.UseVisualStyleBackColor = True
        '
        'rbADD1
        '
        Me.rbADD1.AutoSize = True
        Me.rbADD1.Location = New System.Drawing.Point(84, 78)
        Me.rbADD1.Name = "rbADD1"
        Me.rbADD1.Size = New System.Drawing.Size(59, 16)
        Me.rbADD1.TabIndex = 19
        Me.rbADD1.TabStop = True
        Me.rbADD1.Text = "加前辍"
        Me.rbADD1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "文件重名时:"
        '
        'butSaveFolder
        '
        Me.butSaveFolder.Location = New System.Drawing.Point(349, 39)
        Me.butSaveFolder.Name = "butSaveFolder"
        Me.butSaveFolder.Size = New System.Drawing.Size(146, 23)
        Me.butSaveFolder.TabIndex = 16
        Me.butSaveFolder.Text = "浏览..."
        Me.butSaveFolder.UseVisualStyleBackColor = True
        '
        'txtSave
        '
        Me.txtSave.Enabled = False
        Me.txtSave.Location = New System.Drawing.Point(72, 41)
        Me.txtSave.Name = "txtSave"
        Me.txtSave.Size = New System.Drawing.Size(263, 21)
        Me.txtSave.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "保存路径:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "保存格式:"
        '
        'chbTIFF
        '
        Me.chbTIFF.AutoSize = True
        Me.chbTIFF.Location = New System.Drawing.Point(323, 17)
        Me.chbTIFF.Name = "chbTIFF"
        Me.chbTIFF.Size = New System.Drawing.Size(48, 16)
        Me.chbTIFF.TabIndex = 12
        Me.chbTIFF.Text = "TIFF"
        Me.chbTIFF.UseVisualStyleBackColor = True
        '
        'chbPNG
        '
        Me.chbPNG.AutoSize = True
        Me.chbPNG.Location = New System.Drawing.Point(275, 17)
        Me.chbPNG.Name = "chbPNG"
        Me.chbPNG.Size = New System.Drawing.Size(42, 16)
        Me.chbPNG.TabIndex = 11
        Me.chbPNG.Text = "PNG"
        Me.chbPNG.UseVisualStyleBackColor = True
        '
        'chbJPEG
        '
        Me.chbJPEG.AutoSize = True
        Me.chbJPEG.Location = New System.Drawing.Point(221, 17)
        Me.chbJPEG.Name = "chbJPEG"
        Me.chbJPEG.Size = New System.Drawing.Size(48, 16)
        Me.chbJPEG.TabIndex = 10
        Me.chbJPEG.Text = "JPEG"
        Me.chbJPEG.UseVisualStyleBackColor = True
        '
        'chbGIF
        '
        Me.chbGIF.AutoSize = True
        Me.chbGIF.Location = New System.Drawing.Point(173, 17)
        Me.chbGIF.Name = "chbGIF"
        Me.chbGIF.Size = New System.Drawing.Size(42, 16)
        Me.chbGIF.TabIndex = 9
        Me.chbGIF.Text = "GIF"
        Me.chbGIF.UseVisualStyleBackColor = True
        '
        'chbBMP
        '
        Me.chbBMP.AutoSize = True
        Me.chbBMP.Location = New System.Drawing.Point(125, 17)
        Me.chbBMP.Name = "chbBMP"
        Me.chbBMP.Size = New System.Drawing.Size(42, 16)
        Me.chbBMP.TabIndex = 8
        Me.chbBMP.Text = "BMP"
        Me.chbBMP.UseVisualStyleBackColor = True
        '
        'chbAll
        '
        Me.chbAll.AutoSize = True
        Me.chbAll.Location = New System.Drawing.Point(71, 17)
        Me.chbAll.Name = "chbAll"
        Me.chbAll.Size = New System.Drawing.Size(48, 16)
        Me.chbAll.TabIndex = 7
        Me.chbAll.Text = "全选"
        Me.chbAll.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(10, 153)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(485, 16)
        Me.pb1.TabIndex = 6
        '
        'butExit
        '
        Me.butExit.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.butExit.ForeColor = System.Drawing.Color.Green
        Me.butExit.Location = New System.Drawing.Point(276, 361)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(245, 46)
        Me.butExit.TabIndex = 5
        Me.butExit.Text = "退出"
        Me.butExit.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(15, 9)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(502, 78)
        Me.WebBrowser1.TabIndex = 7
        Me.WebBrowser1.Url = New System.Uri("http://banner.example/ad.htm", System.UriKind.Absolute)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 415)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.butExit)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.butChange)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(537, 449)
        Me.MinimumSize = New System.Drawing.Size(537, 449)
        Me.Name = "Form1"
        Me.Text = "图片格式批量转换狗 v1.0.5 -QQ:10000001"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butChange As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOpen As System.Windows.Forms.TextBox
    Friend WithEvents chbSubfolders As System.Windows.Forms.CheckBox
    Friend WithEvents butOpenFile As System.Windows.Forms.Button
    Friend WithEvents butOpenFolder As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents butExit As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents chbGIF As System.Windows.Forms.CheckBox
    Friend WithEvents chbBMP As System.Windows.Forms.CheckBox
    Friend WithEvents chbAll As System.Windows.Forms.CheckBox
    Friend WithEvents chbTIFF As System.Windows.Forms.CheckBox
    Friend WithEvents chbPNG As System.Windows.Forms.CheckBox
    Friend WithEvents chbJPEG As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtADD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtADD1 As System.Windows.Forms.TextBox
    Friend WithEvents rbADD3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbADD2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbADD1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butSaveFolder As System.Windows.Forms.Button
    Friend WithEvents txtSave As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents L7 As System.Windows.Forms.Label

End Class
