<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TextBox_File = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonAllEqual_2 = New System.Windows.Forms.Button()
        Me.ButtonAll99_2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_itemsN = New System.Windows.Forms.TextBox()
        Me.ButtonAdd_2 = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ButtonAllEqual_3 = New System.Windows.Forms.Button()
        Me.ButtonAll99_3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_weaponsN = New System.Windows.Forms.TextBox()
        Me.ButtonAdd_3 = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ButtonAllEqual_4 = New System.Windows.Forms.Button()
        Me.ButtonAll99_4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_armorsN = New System.Windows.Forms.TextBox()
        Me.ButtonAdd_4 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_skillsN = New System.Windows.Forms.TextBox()
        Me.ButtonAdd_5 = New System.Windows.Forms.Button()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(331, 237)
        Me.DataGridView1.TabIndex = 0
        '
        'TextBox_File
        '
        Me.TextBox_File.Location = New System.Drawing.Point(116, 21)
        Me.TextBox_File.Name = "TextBox_File"
        Me.TextBox_File.ReadOnly = True
        Me.TextBox_File.Size = New System.Drawing.Size(125, 20)
        Me.TextBox_File.TabIndex = 2
        Me.TextBox_File.Text = "檔案未選擇"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 40)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "選擇存檔"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(247, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 40)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "重新讀取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(353, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 40)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "確定修改"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(378, 338)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "離開"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(297, 338)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 25)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "說明"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 25)
        Me.TabControl1.Location = New System.Drawing.Point(108, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(345, 276)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(337, 243)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本數據"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonAllEqual_2)
        Me.TabPage2.Controls.Add(Me.ButtonAll99_2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.TextBox_itemsN)
        Me.TabPage2.Controls.Add(Me.ButtonAdd_2)
        Me.TabPage2.Controls.Add(Me.DataGridView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(337, 243)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "道具組"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonAllEqual_2
        '
        Me.ButtonAllEqual_2.Location = New System.Drawing.Point(205, 217)
        Me.ButtonAllEqual_2.Name = "ButtonAllEqual_2"
        Me.ButtonAllEqual_2.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAllEqual_2.TabIndex = 6
        Me.ButtonAllEqual_2.Text = "全相等"
        Me.ButtonAllEqual_2.UseVisualStyleBackColor = True
        '
        'ButtonAll99_2
        '
        Me.ButtonAll99_2.Location = New System.Drawing.Point(139, 217)
        Me.ButtonAll99_2.Name = "ButtonAll99_2"
        Me.ButtonAll99_2.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAll99_2.TabIndex = 5
        Me.ButtonAll99_2.Text = "全99"
        Me.ButtonAll99_2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 222)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "總數"
        '
        'TextBox_itemsN
        '
        Me.TextBox_itemsN.Location = New System.Drawing.Point(45, 219)
        Me.TextBox_itemsN.Name = "TextBox_itemsN"
        Me.TextBox_itemsN.ReadOnly = True
        Me.TextBox_itemsN.Size = New System.Drawing.Size(88, 20)
        Me.TextBox_itemsN.TabIndex = 3
        Me.TextBox_itemsN.Text = "0"
        '
        'ButtonAdd_2
        '
        Me.ButtonAdd_2.Location = New System.Drawing.Point(271, 217)
        Me.ButtonAdd_2.Name = "ButtonAdd_2"
        Me.ButtonAdd_2.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAdd_2.TabIndex = 2
        Me.ButtonAdd_2.Text = "新增"
        Me.ButtonAdd_2.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(331, 211)
        Me.DataGridView2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ButtonAllEqual_3)
        Me.TabPage3.Controls.Add(Me.ButtonAll99_3)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.TextBox_weaponsN)
        Me.TabPage3.Controls.Add(Me.ButtonAdd_3)
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(337, 243)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "武器組"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ButtonAllEqual_3
        '
        Me.ButtonAllEqual_3.Location = New System.Drawing.Point(205, 217)
        Me.ButtonAllEqual_3.Name = "ButtonAllEqual_3"
        Me.ButtonAllEqual_3.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAllEqual_3.TabIndex = 10
        Me.ButtonAllEqual_3.Text = "全相等"
        Me.ButtonAllEqual_3.UseVisualStyleBackColor = True
        '
        'ButtonAll99_3
        '
        Me.ButtonAll99_3.Location = New System.Drawing.Point(139, 217)
        Me.ButtonAll99_3.Name = "ButtonAll99_3"
        Me.ButtonAll99_3.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAll99_3.TabIndex = 9
        Me.ButtonAll99_3.Text = "全99"
        Me.ButtonAll99_3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 222)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "總數"
        '
        'TextBox_weaponsN
        '
        Me.TextBox_weaponsN.Location = New System.Drawing.Point(45, 219)
        Me.TextBox_weaponsN.Name = "TextBox_weaponsN"
        Me.TextBox_weaponsN.ReadOnly = True
        Me.TextBox_weaponsN.Size = New System.Drawing.Size(88, 20)
        Me.TextBox_weaponsN.TabIndex = 7
        Me.TextBox_weaponsN.Text = "0"
        '
        'ButtonAdd_3
        '
        Me.ButtonAdd_3.Location = New System.Drawing.Point(271, 217)
        Me.ButtonAdd_3.Name = "ButtonAdd_3"
        Me.ButtonAdd_3.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAdd_3.TabIndex = 6
        Me.ButtonAdd_3.Text = "新增"
        Me.ButtonAdd_3.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToOrderColumns = True
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.Size = New System.Drawing.Size(331, 211)
        Me.DataGridView3.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ButtonAllEqual_4)
        Me.TabPage4.Controls.Add(Me.ButtonAll99_4)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.TextBox_armorsN)
        Me.TabPage4.Controls.Add(Me.ButtonAdd_4)
        Me.TabPage4.Controls.Add(Me.DataGridView4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(337, 243)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "防具組"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ButtonAllEqual_4
        '
        Me.ButtonAllEqual_4.Location = New System.Drawing.Point(205, 217)
        Me.ButtonAllEqual_4.Name = "ButtonAllEqual_4"
        Me.ButtonAllEqual_4.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAllEqual_4.TabIndex = 10
        Me.ButtonAllEqual_4.Text = "全相等"
        Me.ButtonAllEqual_4.UseVisualStyleBackColor = True
        '
        'ButtonAll99_4
        '
        Me.ButtonAll99_4.Location = New System.Drawing.Point(139, 217)
        Me.ButtonAll99_4.Name = "ButtonAll99_4"
        Me.ButtonAll99_4.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAll99_4.TabIndex = 9
        Me.ButtonAll99_4.Text = "全99"
        Me.ButtonAll99_4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 222)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "總數"
        '
        'TextBox_armorsN
        '
        Me.TextBox_armorsN.Location = New System.Drawing.Point(45, 219)
        Me.TextBox_armorsN.Name = "TextBox_armorsN"
        Me.TextBox_armorsN.ReadOnly = True
        Me.TextBox_armorsN.Size = New System.Drawing.Size(88, 20)
        Me.TextBox_armorsN.TabIndex = 7
        Me.TextBox_armorsN.Text = "0"
        '
        'ButtonAdd_4
        '
        Me.ButtonAdd_4.Location = New System.Drawing.Point(271, 217)
        Me.ButtonAdd_4.Name = "ButtonAdd_4"
        Me.ButtonAdd_4.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAdd_4.TabIndex = 6
        Me.ButtonAdd_4.Text = "新增"
        Me.ButtonAdd_4.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AllowUserToOrderColumns = True
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.Size = New System.Drawing.Size(331, 211)
        Me.DataGridView4.TabIndex = 5
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.TextBox_skillsN)
        Me.TabPage5.Controls.Add(Me.ButtonAdd_5)
        Me.TabPage5.Controls.Add(Me.DataGridView5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(337, 243)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "技能組"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "總數"
        '
        'TextBox_skillsN
        '
        Me.TextBox_skillsN.Location = New System.Drawing.Point(45, 219)
        Me.TextBox_skillsN.Name = "TextBox_skillsN"
        Me.TextBox_skillsN.ReadOnly = True
        Me.TextBox_skillsN.Size = New System.Drawing.Size(88, 20)
        Me.TextBox_skillsN.TabIndex = 11
        Me.TextBox_skillsN.Text = "0"
        '
        'ButtonAdd_5
        '
        Me.ButtonAdd_5.Location = New System.Drawing.Point(271, 217)
        Me.ButtonAdd_5.Name = "ButtonAdd_5"
        Me.ButtonAdd_5.Size = New System.Drawing.Size(60, 23)
        Me.ButtonAdd_5.TabIndex = 10
        Me.ButtonAdd_5.Text = "新增"
        Me.ButtonAdd_5.UseVisualStyleBackColor = True
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.AllowUserToOrderColumns = True
        Me.DataGridView5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowHeadersVisible = False
        Me.DataGridView5.Size = New System.Drawing.Size(331, 211)
        Me.DataGridView5.TabIndex = 9
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.DataGridView6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(337, 243)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "系統參數"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.AllowUserToOrderColumns = True
        Me.DataGridView6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowHeadersVisible = False
        Me.DataGridView6.Size = New System.Drawing.Size(331, 237)
        Me.DataGridView6.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 340)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(115, 23)
        Me.ProgressBar1.TabIndex = 10
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(134, 338)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 25)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "繁"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(159, 338)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 25)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "简"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 276)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(20, 4)
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 340)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 30)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ver 1.1 by zyxw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in 我爱秘籍"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 370)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBox_File)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RMVX存檔通用修改器 Ver 1.1 by zyxw"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_File As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_itemsN As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAdd_2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_weaponsN As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAdd_3 As System.Windows.Forms.Button
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_armorsN As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAdd_4 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAll99_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonAll99_3 As System.Windows.Forms.Button
    Friend WithEvents ButtonAll99_4 As System.Windows.Forms.Button
    Friend WithEvents ButtonAllEqual_2 As System.Windows.Forms.Button
    Friend WithEvents ButtonAllEqual_3 As System.Windows.Forms.Button
    Friend WithEvents ButtonAllEqual_4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_skillsN As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAdd_5 As System.Windows.Forms.Button
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
