<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        Button2 = New Button()
        DataGridView33 = New DataGridView()
        DataGridView31 = New DataGridView()
        Button1 = New Button()
        ListBox31 = New ListBox()
        PictureBox1 = New PictureBox()
        TextBox1 = New TextBox()
        TabPage2 = New TabPage()
        Button3 = New Button()
        DataGridView42 = New DataGridView()
        ListBox41 = New ListBox()
        PictureBox2 = New PictureBox()
        Button31 = New Button()
        ListBox32 = New ListBox()
        TextBox2 = New TextBox()
        DataGridView41 = New DataGridView()
        TabPage3 = New TabPage()
        Label65 = New Label()
        Label64 = New Label()
        Label63 = New Label()
        Label62 = New Label()
        Label61 = New Label()
        Label59 = New Label()
        Label58 = New Label()
        Label57 = New Label()
        Label56 = New Label()
        Label54 = New Label()
        Label53 = New Label()
        Label52 = New Label()
        Button8 = New Button()
        Label41 = New Label()
        GroupBox1 = New GroupBox()
        RadioButton2 = New RadioButton()
        RadioButton1 = New RadioButton()
        Button41 = New Button()
        ComboBox2 = New ComboBox()
        ComboBox1 = New ComboBox()
        TextBox51 = New TextBox()
        Label51 = New Label()
        DataGridView51 = New DataGridView()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        CType(DataGridView33, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGridView31, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        CType(DataGridView42, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGridView41, ComponentModel.ISupportInitialize).BeginInit()
        TabPage3.SuspendLayout()
        GroupBox1.SuspendLayout()
        CType(DataGridView51, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        TabControl1.Location = New Point(0, 0)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(958, 575)
        TabControl1.TabIndex = 0
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = Color.Transparent
        TabPage1.BackgroundImageLayout = ImageLayout.Stretch
        TabPage1.Controls.Add(Button2)
        TabPage1.Controls.Add(DataGridView33)
        TabPage1.Controls.Add(DataGridView31)
        TabPage1.Controls.Add(Button1)
        TabPage1.Controls.Add(ListBox31)
        TabPage1.Controls.Add(PictureBox1)
        TabPage1.Controls.Add(TextBox1)
        TabPage1.Location = New Point(4, 26)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New Size(950, 545)
        TabPage1.TabIndex = 3
        TabPage1.Text = "月間集計"
        ' 
        ' Button2
        ' 
        Button2.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Button2.Location = New Point(853, 281)
        Button2.Name = "Button2"
        Button2.Size = New Size(82, 215)
        Button2.TabIndex = 21
        Button2.Text = "ここをクリックすると月間集計がCSVファイルでドキュメントホルダ内に作成されます" & vbCrLf
        Button2.TextAlign = ContentAlignment.MiddleLeft
        Button2.UseVisualStyleBackColor = True
        ' 
        ' DataGridView33
        ' 
        DataGridView33.AllowUserToAddRows = False
        DataGridView33.AllowUserToDeleteRows = False
        DataGridView33.AllowUserToResizeColumns = False
        DataGridView33.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle1.ForeColor = Color.Black
        DataGridViewCellStyle1.SelectionBackColor = Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionForeColor = Color.Black
        DataGridView33.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridView33.BackgroundColor = Color.WhiteSmoke
        DataGridView33.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle2.ForeColor = Color.Black
        DataGridViewCellStyle2.SelectionBackColor = Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = Color.Black
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        DataGridView33.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridView33.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle3.ForeColor = Color.Black
        DataGridViewCellStyle3.SelectionBackColor = Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = Color.Black
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.False
        DataGridView33.DefaultCellStyle = DataGridViewCellStyle3
        DataGridView33.Location = New Point(129, 19)
        DataGridView33.MultiSelect = False
        DataGridView33.Name = "DataGridView33"
        DataGridView33.ReadOnly = True
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle18.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle18.ForeColor = Color.Black
        DataGridViewCellStyle18.SelectionBackColor = Color.WhiteSmoke
        DataGridViewCellStyle18.SelectionForeColor = Color.Black
        DataGridViewCellStyle18.WrapMode = DataGridViewTriState.True
        DataGridView33.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        DataGridView33.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle4.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle4.ForeColor = Color.Black
        DataGridViewCellStyle4.SelectionBackColor = Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionForeColor = Color.Black
        DataGridView33.RowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridView33.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView33.Size = New Size(718, 485)
        DataGridView33.TabIndex = 20
        ' 
        ' DataGridView31
        ' 
        DataGridView31.AllowUserToResizeColumns = False
        DataGridView31.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = Color.LightGray
        DataGridViewCellStyle5.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle5.ForeColor = Color.Black
        DataGridViewCellStyle5.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle5.SelectionForeColor = Color.Black
        DataGridView31.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        DataGridView31.BackgroundColor = Color.DimGray
        DataGridView31.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = Color.DimGray
        DataGridViewCellStyle6.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle6.ForeColor = Color.White
        DataGridViewCellStyle6.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle6.SelectionForeColor = Color.White
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.True
        DataGridView31.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        DataGridView31.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = Color.Gainsboro
        DataGridViewCellStyle7.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle7.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle7.SelectionForeColor = SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.False
        DataGridView31.DefaultCellStyle = DataGridViewCellStyle7
        DataGridView31.Location = New Point(544, 36)
        DataGridView31.MultiSelect = False
        DataGridView31.Name = "DataGridView31"
        DataGridView31.ReadOnly = True
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = Color.DimGray
        DataGridViewCellStyle8.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle8.ForeColor = Color.White
        DataGridViewCellStyle8.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle8.SelectionForeColor = Color.Black
        DataGridViewCellStyle8.WrapMode = DataGridViewTriState.True
        DataGridView31.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        DataGridView31.RowHeadersVisible = False
        DataGridViewCellStyle9.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle9.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle9.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle9.SelectionForeColor = Color.Black
        DataGridView31.RowsDefaultCellStyle = DataGridViewCellStyle9
        DataGridView31.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView31.Size = New Size(312, 466)
        DataGridView31.TabIndex = 19
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(22, 510)
        Button1.Name = "Button1"
        Button1.Size = New Size(87, 26)
        Button1.TabIndex = 6
        Button1.Text = "閉じる"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' ListBox31
        ' 
        ListBox31.BackColor = Color.Gainsboro
        ListBox31.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        ListBox31.FormattingEnabled = True
        ListBox31.ItemHeight = 20
        ListBox31.Location = New Point(18, 78)
        ListBox31.Name = "ListBox31"
        ListBox31.Size = New Size(93, 424)
        ListBox31.TabIndex = 5
        ' 
        ' PictureBox1
        ' 
        PictureBox1.BackColor = Color.Gainsboro
        PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), Image)
        PictureBox1.BackgroundImageLayout = ImageLayout.Center
        PictureBox1.Location = New Point(53, 41)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(26, 28)
        PictureBox1.TabIndex = 4
        PictureBox1.TabStop = False
        ' 
        ' TextBox1
        ' 
        TextBox1.BackColor = Color.Gainsboro
        TextBox1.BorderStyle = BorderStyle.FixedSingle
        TextBox1.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        TextBox1.Location = New Point(18, 19)
        TextBox1.Multiline = True
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(93, 59)
        TextBox1.TabIndex = 3
        TextBox1.Text = "月選択" & vbCrLf & vbCrLf
        TextBox1.TextAlign = HorizontalAlignment.Center
        ' 
        ' TabPage2
        ' 
        TabPage2.BackColor = Color.Transparent
        TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), Image)
        TabPage2.BackgroundImageLayout = ImageLayout.Stretch
        TabPage2.Controls.Add(Button3)
        TabPage2.Controls.Add(DataGridView42)
        TabPage2.Controls.Add(ListBox41)
        TabPage2.Controls.Add(PictureBox2)
        TabPage2.Controls.Add(Button31)
        TabPage2.Controls.Add(ListBox32)
        TabPage2.Controls.Add(TextBox2)
        TabPage2.Controls.Add(DataGridView41)
        TabPage2.Font = New Font("Yu Gothic UI", 9.75F)
        TabPage2.Location = New Point(4, 26)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(950, 545)
        TabPage2.TabIndex = 1
        TabPage2.Text = "年間集計"
        ' 
        ' Button3
        ' 
        Button3.Font = New Font("メイリオ", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Button3.Location = New Point(8, 376)
        Button3.Name = "Button3"
        Button3.Size = New Size(88, 130)
        Button3.TabIndex = 22
        Button3.Text = "ここをクリックすると年間集計がCSVファイルでドキュメントホルダ内に作成されます" & vbCrLf & vbCrLf
        Button3.UseVisualStyleBackColor = True
        ' 
        ' DataGridView42
        ' 
        DataGridView42.AllowUserToResizeColumns = False
        DataGridView42.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = Color.LightGray
        DataGridViewCellStyle10.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle10.ForeColor = Color.Black
        DataGridViewCellStyle10.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle10.SelectionForeColor = Color.Black
        DataGridView42.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        DataGridView42.BackgroundColor = Color.DimGray
        DataGridView42.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = Color.DimGray
        DataGridViewCellStyle11.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle11.ForeColor = Color.White
        DataGridViewCellStyle11.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle11.SelectionForeColor = Color.White
        DataGridViewCellStyle11.WrapMode = DataGridViewTriState.True
        DataGridView42.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        DataGridView42.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = Color.Gainsboro
        DataGridViewCellStyle12.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle12.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle12.SelectionForeColor = SystemColors.ControlText
        DataGridViewCellStyle12.WrapMode = DataGridViewTriState.False
        DataGridView42.DefaultCellStyle = DataGridViewCellStyle12
        DataGridView42.Location = New Point(442, 27)
        DataGridView42.MultiSelect = False
        DataGridView42.Name = "DataGridView42"
        DataGridView42.ReadOnly = True
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = Color.DimGray
        DataGridViewCellStyle13.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle13.ForeColor = Color.White
        DataGridViewCellStyle13.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle13.SelectionForeColor = Color.Black
        DataGridViewCellStyle13.WrapMode = DataGridViewTriState.True
        DataGridView42.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        DataGridView42.RowHeadersVisible = False
        DataGridViewCellStyle14.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle14.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle14.SelectionBackColor = Color.OldLace
        DataGridViewCellStyle14.SelectionForeColor = Color.Black
        DataGridView42.RowsDefaultCellStyle = DataGridViewCellStyle14
        DataGridView42.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView42.Size = New Size(248, 466)
        DataGridView42.TabIndex = 20
        DataGridView42.Visible = False
        ' 
        ' ListBox41
        ' 
        ListBox41.FormattingEnabled = True
        ListBox41.ItemHeight = 17
        ListBox41.Location = New Point(578, 243)
        ListBox41.Name = "ListBox41"
        ListBox41.Size = New Size(169, 259)
        ListBox41.TabIndex = 11
        ListBox41.Visible = False
        ' 
        ' PictureBox2
        ' 
        PictureBox2.BackColor = Color.Gainsboro
        PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), Image)
        PictureBox2.BackgroundImageLayout = ImageLayout.Center
        PictureBox2.Location = New Point(38, 35)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(26, 28)
        PictureBox2.TabIndex = 10
        PictureBox2.TabStop = False
        ' 
        ' Button31
        ' 
        Button31.Location = New Point(20, 508)
        Button31.Name = "Button31"
        Button31.Size = New Size(65, 26)
        Button31.TabIndex = 9
        Button31.Text = "閉じる"
        Button31.UseVisualStyleBackColor = True
        ' 
        ' ListBox32
        ' 
        ListBox32.BackColor = Color.Gainsboro
        ListBox32.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        ListBox32.FormatString = "N0"
        ListBox32.FormattingEnabled = True
        ListBox32.ItemHeight = 20
        ListBox32.Location = New Point(7, 66)
        ListBox32.Name = "ListBox32"
        ListBox32.Size = New Size(89, 304)
        ListBox32.TabIndex = 8
        ' 
        ' TextBox2
        ' 
        TextBox2.BackColor = Color.Gainsboro
        TextBox2.BorderStyle = BorderStyle.FixedSingle
        TextBox2.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        TextBox2.Location = New Point(7, 15)
        TextBox2.Multiline = True
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New Size(89, 51)
        TextBox2.TabIndex = 7
        TextBox2.Text = "年選択" & vbCrLf & vbCrLf
        TextBox2.TextAlign = HorizontalAlignment.Center
        ' 
        ' DataGridView41
        ' 
        DataGridView41.AllowUserToAddRows = False
        DataGridView41.AllowUserToDeleteRows = False
        DataGridView41.AllowUserToResizeColumns = False
        DataGridView41.AllowUserToResizeRows = False
        DataGridViewCellStyle15.Font = New Font("メイリオ", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridView41.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = SystemColors.Control
        DataGridViewCellStyle16.Font = New Font("メイリオ", 6F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle16.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = SystemColors.Control
        DataGridViewCellStyle16.SelectionForeColor = SystemColors.WindowText
        DataGridViewCellStyle16.WrapMode = DataGridViewTriState.True
        DataGridView41.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        DataGridView41.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = SystemColors.Window
        DataGridViewCellStyle17.Font = New Font("メイリオ", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle17.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = SystemColors.Window
        DataGridViewCellStyle17.SelectionForeColor = SystemColors.ControlText
        DataGridViewCellStyle17.WrapMode = DataGridViewTriState.False
        DataGridView41.DefaultCellStyle = DataGridViewCellStyle17
        DataGridView41.Location = New Point(102, 15)
        DataGridView41.Name = "DataGridView41"
        DataGridView41.ReadOnly = True
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = SystemColors.Control
        DataGridViewCellStyle19.Font = New Font("メイリオ", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle19.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = SystemColors.Control
        DataGridViewCellStyle19.SelectionForeColor = SystemColors.WindowText
        DataGridViewCellStyle19.WrapMode = DataGridViewTriState.True
        DataGridView41.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGridView41.RowHeadersVisible = False
        DataGridViewCellStyle20.Font = New Font("メイリオ", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridView41.RowsDefaultCellStyle = DataGridViewCellStyle20
        DataGridView41.Size = New Size(818, 514)
        DataGridView41.TabIndex = 0
        ' 
        ' TabPage3
        ' 
        TabPage3.BackColor = Color.Transparent
        TabPage3.BackgroundImage = CType(resources.GetObject("TabPage3.BackgroundImage"), Image)
        TabPage3.BackgroundImageLayout = ImageLayout.Stretch
        TabPage3.Controls.Add(Label65)
        TabPage3.Controls.Add(Label64)
        TabPage3.Controls.Add(Label63)
        TabPage3.Controls.Add(Label62)
        TabPage3.Controls.Add(Label61)
        TabPage3.Controls.Add(Label59)
        TabPage3.Controls.Add(Label58)
        TabPage3.Controls.Add(Label57)
        TabPage3.Controls.Add(Label56)
        TabPage3.Controls.Add(Label54)
        TabPage3.Controls.Add(Label53)
        TabPage3.Controls.Add(Label52)
        TabPage3.Controls.Add(Button8)
        TabPage3.Controls.Add(Label41)
        TabPage3.Controls.Add(GroupBox1)
        TabPage3.Controls.Add(Button41)
        TabPage3.Controls.Add(ComboBox2)
        TabPage3.Controls.Add(ComboBox1)
        TabPage3.Controls.Add(TextBox51)
        TabPage3.Controls.Add(Label51)
        TabPage3.Controls.Add(DataGridView51)
        TabPage3.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        TabPage3.Location = New Point(4, 26)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(950, 545)
        TabPage3.TabIndex = 2
        TabPage3.Text = "検索"
        ' 
        ' Label65
        ' 
        Label65.Font = New Font("Yu Gothic UI", 12F)
        Label65.Location = New Point(796, 373)
        Label65.Name = "Label65"
        Label65.Size = New Size(111, 20)
        Label65.TabIndex = 42
        Label65.Text = "円"
        Label65.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label64
        ' 
        Label64.Font = New Font("Yu Gothic UI", 12F)
        Label64.Location = New Point(796, 319)
        Label64.Name = "Label64"
        Label64.Size = New Size(111, 20)
        Label64.TabIndex = 41
        Label64.Text = "円"
        Label64.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label63
        ' 
        Label63.Font = New Font("Yu Gothic UI", 12F)
        Label63.Location = New Point(796, 265)
        Label63.Name = "Label63"
        Label63.Size = New Size(111, 20)
        Label63.TabIndex = 40
        Label63.Text = "円"
        Label63.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label62
        ' 
        Label62.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label62.Font = New Font("Yu Gothic UI", 12F)
        Label62.Location = New Point(785, 180)
        Label62.Name = "Label62"
        Label62.RightToLeft = RightToLeft.No
        Label62.Size = New Size(122, 20)
        Label62.TabIndex = 39
        Label62.Text = "円"
        Label62.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label61
        ' 
        Label61.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label61.Font = New Font("Yu Gothic UI", 12F)
        Label61.Location = New Point(837, 125)
        Label61.Name = "Label61"
        Label61.RightToLeft = RightToLeft.No
        Label61.Size = New Size(70, 20)
        Label61.TabIndex = 38
        Label61.Text = "件"
        Label61.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Label59
        ' 
        Label59.AutoSize = True
        Label59.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        Label59.Location = New Point(833, 351)
        Label59.Name = "Label59"
        Label59.Size = New Size(71, 16)
        Label59.TabIndex = 37
        Label59.Text = "平均金額"
        ' 
        ' Label58
        ' 
        Label58.AutoSize = True
        Label58.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        Label58.Location = New Point(833, 297)
        Label58.Name = "Label58"
        Label58.Size = New Size(71, 16)
        Label58.TabIndex = 36
        Label58.Text = "最安金額"
        ' 
        ' Label57
        ' 
        Label57.AutoSize = True
        Label57.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        Label57.Location = New Point(833, 243)
        Label57.Name = "Label57"
        Label57.Size = New Size(71, 16)
        Label57.TabIndex = 35
        Label57.Text = "最高金額"
        ' 
        ' Label56
        ' 
        Label56.AutoSize = True
        Label56.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        Label56.Location = New Point(833, 158)
        Label56.Name = "Label56"
        Label56.Size = New Size(71, 16)
        Label56.TabIndex = 34
        Label56.Text = "合計金額"
        ' 
        ' Label54
        ' 
        Label54.AutoSize = True
        Label54.Font = New Font("MS UI Gothic", 12F, FontStyle.Underline)
        Label54.Location = New Point(833, 102)
        Label54.Name = "Label54"
        Label54.Size = New Size(71, 16)
        Label54.TabIndex = 32
        Label54.Text = "該当件数"
        ' 
        ' Label53
        ' 
        Label53.AutoSize = True
        Label53.Location = New Point(118, 286)
        Label53.Name = "Label53"
        Label53.Size = New Size(32, 16)
        Label53.TabIndex = 31
        Label53.Text = "まで"
        Label53.Visible = False
        ' 
        ' Label52
        ' 
        Label52.AutoSize = True
        Label52.Location = New Point(118, 205)
        Label52.Name = "Label52"
        Label52.Size = New Size(31, 16)
        Label52.TabIndex = 30
        Label52.Text = "から"
        Label52.Visible = False
        ' 
        ' Button8
        ' 
        Button8.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Button8.Location = New Point(26, 346)
        Button8.Name = "Button8"
        Button8.Size = New Size(133, 34)
        Button8.TabIndex = 29
        Button8.Text = "検索開始"
        Button8.UseVisualStyleBackColor = True
        ' 
        ' Label41
        ' 
        Label41.AutoSize = True
        Label41.Font = New Font("Wingdings", 21.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(2))
        Label41.ForeColor = SystemColors.WindowFrame
        Label41.Location = New Point(51, 240)
        Label41.Name = "Label41"
        Label41.Size = New Size(39, 32)
        Label41.TabIndex = 28
        Label41.Text = ChrW(&HF0F2)
        Label41.Visible = False
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(RadioButton2)
        GroupBox1.Controls.Add(RadioButton1)
        GroupBox1.Font = New Font("Yu Gothic UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        GroupBox1.Location = New Point(25, 102)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(129, 81)
        GroupBox1.TabIndex = 27
        GroupBox1.TabStop = False
        GroupBox1.Text = "検索範囲"
        ' 
        ' RadioButton2
        ' 
        RadioButton2.AutoSize = True
        RadioButton2.Font = New Font("Yu Gothic UI", 12F)
        RadioButton2.Location = New Point(33, 50)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New Size(92, 25)
        RadioButton2.TabIndex = 24
        RadioButton2.TabStop = True
        RadioButton2.Text = "範囲選択"
        RadioButton2.UseVisualStyleBackColor = True
        ' 
        ' RadioButton1
        ' 
        RadioButton1.AutoSize = True
        RadioButton1.Font = New Font("Yu Gothic UI", 12F)
        RadioButton1.Location = New Point(33, 21)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New Size(76, 25)
        RadioButton1.TabIndex = 23
        RadioButton1.TabStop = True
        RadioButton1.Text = "全範囲" & vbCrLf
        RadioButton1.UseVisualStyleBackColor = True
        ' 
        ' Button41
        ' 
        Button41.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Button41.Location = New Point(47, 485)
        Button41.Name = "Button41"
        Button41.Size = New Size(65, 26)
        Button41.TabIndex = 26
        Button41.Text = "閉じる"
        Button41.UseVisualStyleBackColor = True
        ' 
        ' ComboBox2
        ' 
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox2.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        ComboBox2.FormattingEnabled = True
        ComboBox2.Location = New Point(25, 283)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(87, 24)
        ComboBox2.TabIndex = 24
        ComboBox2.Visible = False
        ' 
        ' ComboBox1
        ' 
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New Point(25, 202)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(87, 24)
        ComboBox1.TabIndex = 23
        ComboBox1.Visible = False
        ' 
        ' TextBox51
        ' 
        TextBox51.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        TextBox51.ImeMode = ImeMode.On
        TextBox51.Location = New Point(25, 56)
        TextBox51.Name = "TextBox51"
        TextBox51.Size = New Size(129, 23)
        TextBox51.TabIndex = 20
        ' 
        ' Label51
        ' 
        Label51.AutoSize = True
        Label51.Font = New Font("Yu Gothic UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label51.Location = New Point(27, 31)
        Label51.Name = "Label51"
        Label51.Size = New Size(75, 21)
        Label51.TabIndex = 19
        Label51.Text = "検索ワード"
        ' 
        ' DataGridView51
        ' 
        DataGridView51.AccessibleRole = AccessibleRole.None
        DataGridView51.AllowUserToAddRows = False
        DataGridView51.AllowUserToDeleteRows = False
        DataGridView51.AllowUserToResizeColumns = False
        DataGridView51.AllowUserToResizeRows = False
        DataGridViewCellStyle21.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle21.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle21.SelectionBackColor = Color.Lavender
        DataGridViewCellStyle21.SelectionForeColor = Color.Black
        DataGridView51.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        DataGridView51.BackgroundColor = Color.Gainsboro
        DataGridView51.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle22.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle22.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle22.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = SystemColors.ControlLight
        DataGridViewCellStyle22.SelectionForeColor = SystemColors.ControlText
        DataGridViewCellStyle22.WrapMode = DataGridViewTriState.True
        DataGridView51.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        DataGridView51.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle23.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = SystemColors.Window
        DataGridViewCellStyle23.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle23.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = SystemColors.ControlLight
        DataGridViewCellStyle23.SelectionForeColor = SystemColors.ControlText
        DataGridViewCellStyle23.WrapMode = DataGridViewTriState.False
        DataGridView51.DefaultCellStyle = DataGridViewCellStyle23
        DataGridView51.EnableHeadersVisualStyles = False
        DataGridView51.Location = New Point(176, 56)
        DataGridView51.MultiSelect = False
        DataGridView51.Name = "DataGridView51"
        DataGridView51.ReadOnly = True
        DataGridViewCellStyle24.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = Color.Lavender
        DataGridViewCellStyle24.Font = New Font("Yu Gothic UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle24.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = Color.White
        DataGridViewCellStyle24.SelectionForeColor = Color.MidnightBlue
        DataGridViewCellStyle24.WrapMode = DataGridViewTriState.True
        DataGridView51.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        DataGridView51.RowHeadersVisible = False
        DataGridViewCellStyle25.Font = New Font("Yu Gothic UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        DataGridViewCellStyle25.SelectionBackColor = Color.Gainsboro
        DataGridViewCellStyle25.SelectionForeColor = Color.Black
        DataGridView51.RowsDefaultCellStyle = DataGridViewCellStyle25
        DataGridView51.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView51.Size = New Size(603, 455)
        DataGridView51.TabIndex = 18
        ' 
        ' Form3
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = SystemColors.Window
        BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), Image)
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(955, 577)
        Controls.Add(TabControl1)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        Name = "Form3"
        Text = "集計・検索"
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        CType(DataGridView33, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGridView31, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        CType(DataGridView42, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGridView41, ComponentModel.ISupportInitialize).EndInit()
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        CType(DataGridView51, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ListBox31 As ListBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents DataGridView32 As DataGridView
    Friend WithEvents DataGridView31 As DataGridView
    Friend WithEvents DataGridView33 As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents DataGridView41 As DataGridView
    Friend WithEvents Button31 As Button
    Friend WithEvents ListBox32 As ListBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ListBox41 As ListBox
    Friend WithEvents DataGridView42 As DataGridView
    Friend WithEvents Button3 As Button
    Friend WithEvents DataGridView51 As DataGridView
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Button41 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label41 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents Label53 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label61 As Label
End Class
