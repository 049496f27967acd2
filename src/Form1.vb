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
