<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.WebBrowserNews1 = New System.Windows.Forms.WebBrowser()
        Me.TextBoxSerial1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButtonDownload1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxKiyaku1 = New System.Windows.Forms.TextBox()
        Me.ComboBoxDrive1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabelAbountSerial1 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxProduct1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.WebBrowserNews2 = New System.Windows.Forms.WebBrowser()
        Me.LinkLabelAbountPinfo2 = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ButtonDownload2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxKiyaku2 = New System.Windows.Forms.TextBox()
        Me.ComboBoxDrive2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxProduct2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.WebBrowserNews3 = New System.Windows.Forms.WebBrowser()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LinkLabelAbountSys3 = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ButtonDownload3 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxKiyaku3 = New System.Windows.Forms.TextBox()
        Me.ComboBoxDrive3 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBoxProduct3 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(503, 734)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.WebBrowserNews1)
        Me.TabPage1.Controls.Add(Me.TextBoxSerial1)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.ButtonDownload1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextBoxKiyaku1)
        Me.TabPage1.Controls.Add(Me.ComboBoxDrive1)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.LinkLabelAbountSerial1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.ComboBoxProduct1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage1.Size = New System.Drawing.Size(495, 696)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "GPSデータ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'WebBrowserNews1
        '
        Me.WebBrowserNews1.Location = New System.Drawing.Point(20, 549)
        Me.WebBrowserNews1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserNews1.Name = "WebBrowserNews1"
        Me.WebBrowserNews1.Size = New System.Drawing.Size(456, 92)
        Me.WebBrowserNews1.TabIndex = 22
        '
        'TextBoxSerial1
        '
        Me.TextBoxSerial1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxSerial1.Location = New System.Drawing.Point(19, 162)
        Me.TextBoxSerial1.Name = "TextBoxSerial1"
        Me.TextBoxSerial1.Size = New System.Drawing.Size(257, 28)
        Me.TextBoxSerial1.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(19, 520)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 19)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "▼お知らせ"
        '
        'ButtonDownload1
        '
        Me.ButtonDownload1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDownload1.Location = New System.Drawing.Point(69, 464)
        Me.ButtonDownload1.Name = "ButtonDownload1"
        Me.ButtonDownload1.Size = New System.Drawing.Size(353, 42)
        Me.ButtonDownload1.TabIndex = 15
        Me.ButtonDownload1.Text = "利用規約に同意してダウンロードする"
        Me.ButtonDownload1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(15, 313)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(189, 19)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "▼利用規約をご確認ください。"
        '
        'TextBoxKiyaku1
        '
        Me.TextBoxKiyaku1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxKiyaku1.Location = New System.Drawing.Point(19, 341)
        Me.TextBoxKiyaku1.Multiline = True
        Me.TextBoxKiyaku1.Name = "TextBoxKiyaku1"
        Me.TextBoxKiyaku1.ReadOnly = True
        Me.TextBoxKiyaku1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxKiyaku1.Size = New System.Drawing.Size(456, 109)
        Me.TextBoxKiyaku1.TabIndex = 12
        '
        'ComboBoxDrive1
        '
        Me.ComboBoxDrive1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBoxDrive1.FormattingEnabled = True
        Me.ComboBoxDrive1.Location = New System.Drawing.Point(19, 265)
        Me.ComboBoxDrive1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxDrive1.Name = "ComboBoxDrive1"
        Me.ComboBoxDrive1.Size = New System.Drawing.Size(124, 28)
        Me.ComboBoxDrive1.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(15, 238)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(291, 19)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "▼microSDカードのドライブを選択してください。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(241, 206)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 19)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "をご確認ください。"
        '
        'LinkLabelAbountSerial1
        '
        Me.LinkLabelAbountSerial1.AutoSize = True
        Me.LinkLabelAbountSerial1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelAbountSerial1.LinkColor = System.Drawing.Color.White
        Me.LinkLabelAbountSerial1.Location = New System.Drawing.Point(198, 206)
        Me.LinkLabelAbountSerial1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelAbountSerial1.Name = "LinkLabelAbountSerial1"
        Me.LinkLabelAbountSerial1.Size = New System.Drawing.Size(40, 19)
        Me.LinkLabelAbountSerial1.TabIndex = 7
        Me.LinkLabelAbountSerial1.TabStop = True
        Me.LinkLabelAbountSerial1.Text = "こちら"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(15, 206)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "※シリアル番号の確認方法は"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 135)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(329, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "▼お使いの製品のシリアル番号を入力してください。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(33, 103)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "ご確認のうえ、ご使用ください。"
        '
        'ComboBoxProduct1
        '
        Me.ComboBoxProduct1.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBoxProduct1.FormattingEnabled = True
        Me.ComboBoxProduct1.Location = New System.Drawing.Point(19, 42)
        Me.ComboBoxProduct1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxProduct1.Name = "ComboBoxProduct1"
        Me.ComboBoxProduct1.Size = New System.Drawing.Size(257, 28)
        Me.ComboBoxProduct1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(15, 81)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(362, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "※microSDHCカードの対応容量に関しては取扱説明書を"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "▼お使いの機種を選択してください"
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), System.Drawing.Image)
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage2.Controls.Add(Me.WebBrowserNews2)
        Me.TabPage2.Controls.Add(Me.LinkLabelAbountPinfo2)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.ButtonDownload2)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.TextBoxKiyaku2)
        Me.TabPage2.Controls.Add(Me.ComboBoxDrive2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.ComboBoxProduct2)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage2.Size = New System.Drawing.Size(495, 696)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "公開取締データ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'WebBrowserNews2
        '
        Me.WebBrowserNews2.Location = New System.Drawing.Point(20, 549)
        Me.WebBrowserNews2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserNews2.Name = "WebBrowserNews2"
        Me.WebBrowserNews2.Size = New System.Drawing.Size(456, 92)
        Me.WebBrowserNews2.TabIndex = 37
        '
        'LinkLabelAbountPinfo2
        '
        Me.LinkLabelAbountPinfo2.AutoSize = True
        Me.LinkLabelAbountPinfo2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelAbountPinfo2.LinkColor = System.Drawing.Color.White
        Me.LinkLabelAbountPinfo2.Location = New System.Drawing.Point(21, 657)
        Me.LinkLabelAbountPinfo2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelAbountPinfo2.Name = "LinkLabelAbountPinfo2"
        Me.LinkLabelAbountPinfo2.Size = New System.Drawing.Size(197, 19)
        Me.LinkLabelAbountPinfo2.TabIndex = 35
        Me.LinkLabelAbountPinfo2.TabStop = True
        Me.LinkLabelAbountPinfo2.Text = "公開都道府県と更新日はこちら"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(19, 520)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 19)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "▼お知らせ"
        '
        'ButtonDownload2
        '
        Me.ButtonDownload2.Location = New System.Drawing.Point(71, 368)
        Me.ButtonDownload2.Name = "ButtonDownload2"
        Me.ButtonDownload2.Size = New System.Drawing.Size(353, 42)
        Me.ButtonDownload2.TabIndex = 33
        Me.ButtonDownload2.Text = "利用規約に同意してダウンロードする"
        Me.ButtonDownload2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(17, 217)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(189, 19)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "▼利用規約をご確認ください。"
        '
        'TextBoxKiyaku2
        '
        Me.TextBoxKiyaku2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxKiyaku2.Location = New System.Drawing.Point(21, 245)
        Me.TextBoxKiyaku2.Multiline = True
        Me.TextBoxKiyaku2.Name = "TextBoxKiyaku2"
        Me.TextBoxKiyaku2.ReadOnly = True
        Me.TextBoxKiyaku2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxKiyaku2.Size = New System.Drawing.Size(456, 109)
        Me.TextBoxKiyaku2.TabIndex = 31
        '
        'ComboBoxDrive2
        '
        Me.ComboBoxDrive2.FormattingEnabled = True
        Me.ComboBoxDrive2.Location = New System.Drawing.Point(21, 169)
        Me.ComboBoxDrive2.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxDrive2.Name = "ComboBoxDrive2"
        Me.ComboBoxDrive2.Size = New System.Drawing.Size(124, 28)
        Me.ComboBoxDrive2.TabIndex = 30
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(17, 142)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(291, 19)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "▼microSDカードのドライブを選択してください。"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(33, 103)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(189, 19)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "ご確認のうえ、ご使用ください。"
        '
        'ComboBoxProduct2
        '
        Me.ComboBoxProduct2.FormattingEnabled = True
        Me.ComboBoxProduct2.Location = New System.Drawing.Point(19, 42)
        Me.ComboBoxProduct2.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxProduct2.Name = "ComboBoxProduct2"
        Me.ComboBoxProduct2.Size = New System.Drawing.Size(257, 28)
        Me.ComboBoxProduct2.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(15, 81)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(362, 19)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "※microSDHCカードの対応容量に関しては取扱説明書を"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(15, 15)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(211, 19)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "▼お使いの機種を選択してください"
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = CType(resources.GetObject("TabPage3.BackgroundImage"), System.Drawing.Image)
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.WebBrowserNews3)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.LinkLabelAbountSys3)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.ButtonDownload3)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.TextBoxKiyaku3)
        Me.TabPage3.Controls.Add(Me.ComboBoxDrive3)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.ComboBoxProduct3)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage3.Size = New System.Drawing.Size(495, 696)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "sysデータ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'WebBrowserNews3
        '
        Me.WebBrowserNews3.Location = New System.Drawing.Point(20, 549)
        Me.WebBrowserNews3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserNews3.Name = "WebBrowserNews3"
        Me.WebBrowserNews3.Size = New System.Drawing.Size(456, 92)
        Me.WebBrowserNews3.TabIndex = 40
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(210, 103)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(114, 19)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "をご確認ください。"
        '
        'LinkLabelAbountSys3
        '
        Me.LinkLabelAbountSys3.AutoSize = True
        Me.LinkLabelAbountSys3.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelAbountSys3.LinkColor = System.Drawing.Color.White
        Me.LinkLabelAbountSys3.Location = New System.Drawing.Point(166, 103)
        Me.LinkLabelAbountSys3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelAbountSys3.Name = "LinkLabelAbountSys3"
        Me.LinkLabelAbountSys3.Size = New System.Drawing.Size(40, 19)
        Me.LinkLabelAbountSys3.TabIndex = 38
        Me.LinkLabelAbountSys3.TabStop = True
        Me.LinkLabelAbountSys3.Text = "こちら"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(19, 520)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 19)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "▼お知らせ"
        '
        'ButtonDownload3
        '
        Me.ButtonDownload3.Location = New System.Drawing.Point(71, 368)
        Me.ButtonDownload3.Name = "ButtonDownload3"
        Me.ButtonDownload3.Size = New System.Drawing.Size(353, 42)
        Me.ButtonDownload3.TabIndex = 33
        Me.ButtonDownload3.Text = "利用規約に同意してダウンロードする"
        Me.ButtonDownload3.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(17, 217)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(189, 19)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "▼利用規約をご確認ください。"
        '
        'TextBoxKiyaku3
        '
        Me.TextBoxKiyaku3.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxKiyaku3.Location = New System.Drawing.Point(21, 245)
        Me.TextBoxKiyaku3.Multiline = True
        Me.TextBoxKiyaku3.Name = "TextBoxKiyaku3"
        Me.TextBoxKiyaku3.ReadOnly = True
        Me.TextBoxKiyaku3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxKiyaku3.Size = New System.Drawing.Size(456, 109)
        Me.TextBoxKiyaku3.TabIndex = 31
        '
        'ComboBoxDrive3
        '
        Me.ComboBoxDrive3.FormattingEnabled = True
        Me.ComboBoxDrive3.Location = New System.Drawing.Point(21, 169)
        Me.ComboBoxDrive3.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxDrive3.Name = "ComboBoxDrive3"
        Me.ComboBoxDrive3.Size = New System.Drawing.Size(124, 28)
        Me.ComboBoxDrive3.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(17, 142)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(291, 19)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "▼microSDカードのドライブを選択してください。"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(33, 103)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(129, 19)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "データについて、必ず"
        '
        'ComboBoxProduct3
        '
        Me.ComboBoxProduct3.FormattingEnabled = True
        Me.ComboBoxProduct3.Location = New System.Drawing.Point(19, 42)
        Me.ComboBoxProduct3.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxProduct3.Name = "ComboBoxProduct3"
        Me.ComboBoxProduct3.Size = New System.Drawing.Size(257, 28)
        Me.ComboBoxProduct3.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(15, 81)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(283, 19)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "※sysデータのダウンロードおよびZERO332Vの"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(15, 15)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(211, 19)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "▼お使いの機種を選択してください"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(159, 25)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(503, 761)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Text = "ワンクリックDL for microSD"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBoxProduct1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LinkLabelAbountSerial1 As LinkLabel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ComboBoxDrive1 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBoxKiyaku1 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ButtonDownload1 As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxSerial1 As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents LinkLabelAbountPinfo2 As LinkLabel
    Friend WithEvents Label10 As Label
    Friend WithEvents ButtonDownload2 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBoxKiyaku2 As TextBox
    Friend WithEvents ComboBoxDrive2 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents ComboBoxProduct2 As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents ButtonDownload3 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBoxKiyaku3 As TextBox
    Friend WithEvents ComboBoxDrive3 As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBoxProduct3 As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents LinkLabelAbountSys3 As LinkLabel
    Friend WithEvents WebBrowserNews1 As WebBrowser
    Friend WithEvents WebBrowserNews2 As WebBrowser
    Friend WithEvents WebBrowserNews3 As WebBrowser
End Class
