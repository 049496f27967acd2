<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component list throws, so the
        ' form's own resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer and managed objects must
            ' not be touched. components stays Nothing when the designer added no components.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ŞifreleriKaydetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ŞifreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HesabıSilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÇıkışToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DüzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DosyaEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DüzenlemeFormatıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Utf8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnicodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TürkçeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkındaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPEDITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HOMEPAGEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BağışYapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlasörOluşturToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YenidenAdlandırToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChmodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GörünümToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BüyükSimgelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KüçükSimgelerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyrıntılarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖzelliklerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cmcomp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.YükleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlasörOluşturToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YenidenAdlandırToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaşıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YapıştırToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GörünümToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BüyükSiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KüçükSimgelerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyrıntılarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖzelliklerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ımageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.lw = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.lvwRemote = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbstatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pr2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fd = New System.Windows.Forms.FolderBrowserDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.cm.SuspendLayout()
        Me.Cmcomp.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaToolStripMenuItem, Me.DüzenToolStripMenuItem, Me.HakkındaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(860, 24)
        Me.MenuStrip1.TabIndex = 25
        '
        'DosyaToolStripMenuItem
        '
        Me.DosyaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ŞifreleriKaydetToolStripMenuItem, Me.ŞifreToolStripMenuItem, Me.HesabıSilToolStripMenuItem, Me.ÇıkışToolStripMenuItem})
        Me.DosyaToolStripMenuItem.Name = "DosyaToolStripMenuItem"
        Me.DosyaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DosyaToolStripMenuItem.Text = "Dosya"
        '
        'ŞifreleriKaydetToolStripMenuItem
        '
        Me.ŞifreleriKaydetToolStripMenuItem.Name = "ŞifreleriKaydetToolStripMenuItem"
        Me.ŞifreleriKaydetToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ŞifreleriKaydetToolStripMenuItem.Text = "Şifreleri Kaydet"
        '
        'ŞifreToolStripMenuItem
        '
        Me.ŞifreToolStripMenuItem.Name = "ŞifreToolStripMenuItem"
        Me.ŞifreToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ŞifreToolStripMenuItem.Text = "Şifre"
        '
        'HesabıSilToolStripMenuItem
        '
        Me.HesabıSilToolStripMenuItem.Name = "HesabıSilToolStripMenuItem"
        Me.HesabıSilToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HesabıSilToolStripMenuItem.Text = "Hesabı Sil"
        '
        'ÇıkışToolStripMenuItem
        '
        Me.ÇıkışToolStripMenuItem.Name = "ÇıkışToolStripMenuItem"
        Me.ÇıkışToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÇıkışToolStripMenuItem.Text = "Çıkış"
        '
        'DüzenToolStripMenuItem
        '
        Me.DüzenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UploadToolStripMenuItem, Me.DownloadToolStripMenuItem1, Me.DosyaEditToolStripMenuItem, Me.DüzenlemeFormatıToolStripMenuItem})
        Me.DüzenToolStripMenuItem.Name = "DüzenToolStripMenuItem"
        Me.DüzenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DüzenToolStripMenuItem.Text = "Düzen"
        '
        'UploadToolStripMenuItem
        '
        Me.UploadToolStripMenuItem.Name = "UploadToolStripMenuItem"
        Me.UploadToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UploadToolStripMenuItem.Text = "Upload"
        '
        'DownloadToolStripMenuItem1
        '
        Me.DownloadToolStripMenuItem1.Name = "DownloadToolStripMenuItem1"
        Me.DownloadToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DownloadToolStripMenuItem1.Text = "Download"
        '
        'DosyaEditToolStripMenuItem
        '
        Me.DosyaEditToolStripMenuItem.Name = "DosyaEditToolStripMenuItem"
        Me.DosyaEditToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DosyaEditToolStripMenuItem.Text = "Dosya Edit"
        '
        'DüzenlemeFormatıToolStripMenuItem
        '
        Me.DüzenlemeFormatıToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Utf8ToolStripMenuItem, Me.UnicodoToolStripMenuItem, Me.TürkçeToolStripMenuItem})
        Me.DüzenlemeFormatıToolStripMenuItem.Name = "DüzenlemeFormatıToolStripMenuItem"
        Me.DüzenlemeFormatıToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DüzenlemeFormatıToolStripMenuItem.Text = "Düzenleme Formatı"
        '
        'Utf8ToolStripMenuItem
        '
        Me.Utf8ToolStripMenuItem.Name = "Utf8ToolStripMenuItem"
        Me.Utf8ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Utf8ToolStripMenuItem.Text = "Utf8"
        '
        'UnicodoToolStripMenuItem
        '
        Me.UnicodoToolStripMenuItem.Name = "UnicodoToolStripMenuItem"
        Me.UnicodoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UnicodoToolStripMenuItem.Text = "Unicodo"
        '
        'TürkçeToolStripMenuItem
        '
        Me.TürkçeToolStripMenuItem.Name = "TürkçeToolStripMenuItem"
        Me.TürkçeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TürkçeToolStripMenuItem.Text = "Türkçe"
        '
        'HakkındaToolStripMenuItem
        '
        Me.HakkındaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FTPEDITToolStripMenuItem, Me.HOMEPAGEToolStripMenuItem, Me.BağışYapToolStripMenuItem})
        Me.HakkındaToolStripMenuItem.Name = "HakkındaToolStripMenuItem"
        Me.HakkındaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HakkındaToolStripMenuItem.Text = "Hakkında"
        '
        'FTPEDITToolStripMenuItem
        '
        Me.FTPEDITToolStripMenuItem.Name = "FTPEDITToolStripMenuItem"
        Me.FTPEDITToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FTPEDITToolStripMenuItem.Text = "FTPEDIT"
        '
        'HOMEPAGEToolStripMenuItem
        '
        Me.HOMEPAGEToolStripMenuItem.Name = "HOMEPAGEToolStripMenuItem"
        Me.HOMEPAGEToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HOMEPAGEToolStripMenuItem.Text = "HOMEPAGE"
        '
        'BağışYapToolStripMenuItem
        '
        Me.BağışYapToolStripMenuItem.Name = "BağışYapToolStripMenuItem"
        Me.BağışYapToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BağışYapToolStripMenuItem.Text = "Bağış Yap"
        '
        'cm
        '
        Me.cm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadToolStripMenuItem, Me.EditToolStripMenuItem, Me.KlasörOluşturToolStripMenuItem, Me.SilToolStripMenuItem, Me.YenidenAdlandırToolStripMenuItem, Me.ChmodToolStripMenuItem, Me.GörünümToolStripMenuItem, Me.ÖzelliklerToolStripMenuItem})
        Me.cm.Name = "cm"
        Me.cm.Size = New System.Drawing.Size(181, 180)
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        Me.DownloadToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DownloadToolStripMenuItem.Text = "Download"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'KlasörOluşturToolStripMenuItem
        '
        Me.KlasörOluşturToolStripMenuItem.Name = "KlasörOluşturToolStripMenuItem"
        Me.KlasörOluşturToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KlasörOluşturToolStripMenuItem.Text = "Klasör Oluştur"
        '
        'SilToolStripMenuItem
        '
        Me.SilToolStripMenuItem.Name = "SilToolStripMenuItem"
        Me.SilToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SilToolStripMenuItem.Text = "Sil"
        '
        'YenidenAdlandırToolStripMenuItem
        '
        Me.YenidenAdlandırToolStripMenuItem.Name = "YenidenAdlandırToolStripMenuItem"
        Me.YenidenAdlandırToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YenidenAdlandırToolStripMenuItem.Text = "Yeniden Adlandır"
        '
        'ChmodToolStripMenuItem
        '
        Me.ChmodToolStripMenuItem.Name = "ChmodToolStripMenuItem"
        Me.ChmodToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ChmodToolStripMenuItem.Text = "Chmod"
        '
        'GörünümToolStripMenuItem
        '
        Me.GörünümToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BüyükSimgelerToolStripMenuItem, Me.KüçükSimgelerToolStripMenuItem, Me.ListeToolStripMenuItem, Me.AyrıntılarToolStripMenuItem})
        Me.GörünümToolStripMenuItem.Name = "GörünümToolStripMenuItem"
        Me.GörünümToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GörünümToolStripMenuItem.Text = "Görünüm"
        '
        'BüyükSimgelerToolStripMenuItem
        '
        Me.BüyükSimgelerToolStripMenuItem.Name = "BüyükSimgelerToolStripMenuItem"
        Me.BüyükSimgelerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BüyükSimgelerToolStripMenuItem.Text = "Büyük Simgeler"
        '
        'KüçükSimgelerToolStripMenuItem
        '
        Me.KüçükSimgelerToolStripMenuItem.Name = "KüçükSimgelerToolStripMenuItem"
        Me.KüçükSimgelerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KüçükSimgelerToolStripMenuItem.Text = "Küçük Simgeler"
        '
        'ListeToolStripMenuItem
        '
        Me.ListeToolStripMenuItem.Name = "ListeToolStripMenuItem"
        Me.ListeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ListeToolStripMenuItem.Text = "Liste"
        '
        'AyrıntılarToolStripMenuItem
        '
        Me.AyrıntılarToolStripMenuItem.Name = "AyrıntılarToolStripMenuItem"
        Me.AyrıntılarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AyrıntılarToolStripMenuItem.Text = "Ayrıntılar"
        '
        'ÖzelliklerToolStripMenuItem
        '
        Me.ÖzelliklerToolStripMenuItem.Name = "ÖzelliklerToolStripMenuItem"
        Me.ÖzelliklerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÖzelliklerToolStripMenuItem.Text = "Özellikler"
        '
        'Cmcomp
        '
        Me.Cmcomp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YükleToolStripMenuItem, Me.KlasörOluşturToolStripMenuItem1, Me.SilToolStripMenuItem1, Me.YenidenAdlandırToolStripMenuItem1, Me.KopyalaToolStripMenuItem, Me.TaşıToolStripMenuItem, Me.YapıştırToolStripMenuItem, Me.GörünümToolStripMenuItem1, Me.ÖzelliklerToolStripMenuItem1})
        Me.Cmcomp.Name = "Cmcomp"
        Me.Cmcomp.Size = New System.Drawing.Size(181, 202)
        '
        'YükleToolStripMenuItem
        '
        Me.YükleToolStripMenuItem.Name = "YükleToolStripMenuItem"
        Me.YükleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YükleToolStripMenuItem.Text = "Yükle"
        '
        'KlasörOluşturToolStripMenuItem1
        '
        Me.KlasörOluşturToolStripMenuItem1.Name = "KlasörOluşturToolStripMenuItem1"
        Me.KlasörOluşturToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.KlasörOluşturToolStripMenuItem1.Text = "Klasör Oluştur"
        '
        'SilToolStripMenuItem1
        '
        Me.SilToolStripMenuItem1.Name = "SilToolStripMenuItem1"
        Me.SilToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.SilToolStripMenuItem1.Text = "Sil"
        '
        'YenidenAdlandırToolStripMenuItem1
        '
        Me.YenidenAdlandırToolStripMenuItem1.Name = "YenidenAdlandırToolStripMenuItem1"
        Me.YenidenAdlandırToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.YenidenAdlandırToolStripMenuItem1.Text = "Yeniden Adlandır"
        '
        'KopyalaToolStripMenuItem
        '
        Me.KopyalaToolStripMenuItem.Name = "KopyalaToolStripMenuItem"
        Me.KopyalaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KopyalaToolStripMenuItem.Text = "Kopyala"
        '
        'TaşıToolStripMenuItem
        '
        Me.TaşıToolStripMenuItem.Name = "TaşıToolStripMenuItem"
        Me.TaşıToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TaşıToolStripMenuItem.Text = "Taşı"
        '
        'YapıştırToolStripMenuItem
        '
        Me.YapıştırToolStripMenuItem.Enabled = False
        Me.YapıştırToolStripMenuItem.Name = "YapıştırToolStripMenuItem"
        Me.YapıştırToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YapıştırToolStripMenuItem.Text = "Yapıştır"
        '
        'GörünümToolStripMenuItem1
        '
        Me.GörünümToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BüyükSiToolStripMenuItem, Me.KüçükSimgelerToolStripMenuItem1, Me.ListeToolStripMenuItem1, Me.AyrıntılarToolStripMenuItem1})
        Me.GörünümToolStripMenuItem1.Name = "GörünümToolStripMenuItem1"
        Me.GörünümToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.GörünümToolStripMenuItem1.Text = "Görünüm"
        '
        'BüyükSiToolStripMenuItem
        '
        Me.BüyükSiToolStripMenuItem.Name = "BüyükSiToolStripMenuItem"
        Me.BüyükSiToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BüyükSiToolStripMenuItem.Text = "Büyük Simgeler"
        '
        'KüçükSimgelerToolStripMenuItem1
        '
        Me.KüçükSimgelerToolStripMenuItem1.Name = "KüçükSimgelerToolStripMenuItem1"
        Me.KüçükSimgelerToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.KüçükSimgelerToolStripMenuItem1.Text = "Küçük Simgeler"
        '
        'ListeToolStripMenuItem1
        '
        Me.ListeToolStripMenuItem1.Name = "ListeToolStripMenuItem1"
        Me.ListeToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ListeToolStripMenuItem1.Text = "Liste"
        '
        'AyrıntılarToolStripMenuItem1
        '
        Me.AyrıntılarToolStripMenuItem1.Name = "AyrıntılarToolStripMenuItem1"
        Me.AyrıntılarToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.AyrıntılarToolStripMenuItem1.Text = "Ayrıntılar"
        '
        'ÖzelliklerToolStripMenuItem1
        '
        Me.ÖzelliklerToolStripMenuItem1.Name = "ÖzelliklerToolStripMenuItem1"
        Me.ÖzelliklerToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ÖzelliklerToolStripMenuItem1.Text = "Özellikler"
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ımageList1.Images.Add(Global.FreeFtp.My.Resources.Resources._1346715166_folder)
        Me.ımageList1.Images.Add(Global.FreeFtp.My.Resources.Resources.files)
        '
        'ımageList2
        '
        Me.ımageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ımageList2.Images.Add(Global.FreeFtp.My.Resources.Resources._1346715166_folder)
        Me.ımageList2.Images.Add(Global.FreeFtp.My.Resources.Resources.files)
        '
        'img
        '
        Me.img.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.img.ImageSize = New System.Drawing.Size(32, 32)
        Me.img.Images.Add(Global.FreeFtp.My.Resources.Resources._1346715166_folder)
        Me.img.Images.Add(Global.FreeFtp.My.Resources.Resources.files)
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(12, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Site (sunucu veya sunucu:port)")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(178, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Kullanıcı:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(232, 32)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(338, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Şifre:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(372, 32)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 4
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = Global.FreeFtp.My.Resources.Resources.ftp
        Me.PictureBox3.Location = New System.Drawing.Point(480, 30)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Bağlan")
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = Global.FreeFtp.My.Resources.Resources.files
        Me.PictureBox5.Location = New System.Drawing.Point(508, 30)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Explorer'da aç")
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = Global.FreeFtp.My.Resources.Resources.durdur
        Me.PictureBox2.Location = New System.Drawing.Point(536, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Durdur")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(568, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "Üzerine yazmadan önce sor"
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = Global.FreeFtp.My.Resources.Resources._1346715166_folder
        Me.PictureBox4.Location = New System.Drawing.Point(12, 60)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Klasör seç")
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = Global.FreeFtp.My.Resources.Resources.ustklasor
        Me.PictureBox1.Location = New System.Drawing.Point(40, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Üst klasör")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 66)
        Me.Label4.Name = "Label4"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(470, 62)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(350, 21)
        Me.ComboBox2.TabIndex = 12
        '
        'PictureBox6
        '
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = Global.FreeFtp.My.Resources.Resources.ustklasor
        Me.PictureBox6.Location = New System.Drawing.Point(824, 60)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Üst klasör")
        '
        'lw
        '
        Me.lw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lw.AllowDrop = True
        Me.lw.ContextMenuStrip = Me.Cmcomp
        Me.lw.FullRowSelect = True
        Me.lw.HideSelection = False
        Me.lw.LargeImageList = Me.img
        Me.lw.Location = New System.Drawing.Point(12, 90)
        Me.lw.Name = "lw"
        Me.lw.Size = New System.Drawing.Size(376, 380)
        Me.lw.SmallImageList = Me.ımageList1
        Me.lw.TabIndex = 14
        Me.lw.UseCompatibleStateImageBehavior = False
        Me.lw.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Ad"
        Me.ColumnHeader2.Width = 250
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Boyut (KB)"
        Me.ColumnHeader3.Width = 100
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(394, 200)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 30)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Yükle >>"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(394, 240)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(70, 30)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "<< İndir"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'lvwRemote
        '
        Me.lvwRemote.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4})
        Me.lvwRemote.AllowDrop = True
        Me.lvwRemote.ContextMenuStrip = Me.cm
        Me.lvwRemote.FullRowSelect = True
        Me.lvwRemote.HideSelection = False
        Me.lvwRemote.LargeImageList = Me.img
        Me.lvwRemote.Location = New System.Drawing.Point(470, 90)
        Me.lvwRemote.Name = "lvwRemote"
        Me.lvwRemote.Size = New System.Drawing.Size(378, 380)
        Me.lvwRemote.SmallImageList = Me.ımageList2
        Me.lvwRemote.TabIndex = 17
        Me.lvwRemote.UseCompatibleStateImageBehavior = False
        Me.lvwRemote.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ad"
        Me.ColumnHeader1.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Boyut (KB)"
        Me.ColumnHeader4.Width = 100
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 478)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(376, 12)
        Me.ProgressBar1.TabIndex = 18
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(470, 478)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(378, 12)
        Me.ProgressBar2.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(470, 494)
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 514)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(376, 150)
        Me.TextBox1.TabIndex = 21
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(470, 514)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(230, 150)
        Me.TextBox4.TabIndex = 22
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(706, 514)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(142, 150)
        Me.WebBrowser1.TabIndex = 23
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbstatus, Me.pr2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 670)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(860, 22)
        Me.StatusStrip1.TabIndex = 24
        '
        'lbstatus
        '
        Me.lbstatus.Name = "lbstatus"
        Me.lbstatus.Size = New System.Drawing.Size(743, 17)
        Me.lbstatus.Spring = True
        Me.lbstatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pr2
        '
        Me.pr2.Name = "pr2"
        Me.pr2.Size = New System.Drawing.Size(100, 16)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ToolTip1
        '
        '
        'fd
        '
        '
        'ColorDialog1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 692)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lvwRemote)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.lw)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Free Ftp"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.cm.ResumeLayout(False)
        Me.Cmcomp.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Renaming any WithEvents field here also breaks the Handles clauses that name it.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The first letter of this name is a dotless ı, not an ASCII i; every reference must use the
    ''' same character. The same applies to ımageList2.
    ''' </summary>
    Friend WithEvents ımageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lw As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents fd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents lvwRemote As ListView
    Friend WithEvents img As ImageList
    Friend WithEvents cm As ContextMenuStrip
    Friend WithEvents KlasörOluşturToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YenidenAdlandırToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DosyaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÇıkışToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button8 As Button
    Friend WithEvents lbstatus As ToolStripStatusLabel
    Friend WithEvents pr2 As ToolStripProgressBar
    Friend WithEvents HakkındaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FTPEDITToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DüzenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DosyaEditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HOMEPAGEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Button4 As Button
    Friend WithEvents UploadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents HesabıSilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖzelliklerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ımageList2 As ImageList
    Friend WithEvents GörünümToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BüyükSimgelerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KüçükSimgelerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AyrıntılarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Cmcomp As ContextMenuStrip
    Friend WithEvents YükleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GörünümToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BüyükSiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KüçükSimgelerToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ListeToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AyrıntılarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ÖzelliklerToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SilToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents KlasörOluşturToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents KopyalaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YapıştırToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TaşıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YenidenAdlandırToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ChmodToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents DüzenlemeFormatıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Utf8ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnicodoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TürkçeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ŞifreleriKaydetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ŞifreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BağışYapToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebBrowser1 As WebBrowser

    Dim indirdres As String

    ''' <summary>
    ''' Booleans start False and Integers start at 0 until assigned.
    ''' </summary>
    Public chmc As Boolean

    ''' <summary>
    ''' These strings start as Nothing, not "". VB's = treats Nothing as equal to "", but calling a
    ''' member such as Length on Nothing throws.
    ''' </summary>
    Public nd As String
    Public gs As String
    Public gk As String
    Public gp As String
    Private result() As String

    ''' <summary>
    ''' An FtpWebRequest serves a single request, so each FTP operation needs a new instance.
    ''' </summary>
    Private Request As System.Net.FtpWebRequest
    Private RemoteDir As FtpDirectory
    Public fs As Integer
    Public gdizin As String

    Public devv As Boolean

    Public tasi As Boolean

    ''' <summary>
    ''' A Hashtable lookup on a missing key returns Nothing instead of throwing, and values come
    ''' back as Object.
    ''' </summary>
    Private iconsInfo As Hashtable
    Private currentSize As ImageSize
End Class
