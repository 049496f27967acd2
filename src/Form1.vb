' A Windows form holding an FTP client whose events it can handle, plus shared collections and
' helper objects. It accepts dragged text as a copy and, on closing, stores the folder dialog's
' selected path in user settings.
Imports System.Windows.Forms
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports FastColoredTextBoxNS
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form subscribe to the client's events.
    ''' </summary>
    Private WithEvents client As FtpClient

    Public copy As New Collection
    Public copy2 As New Collection
    Public copy3 As New Collection
    Public copy4 As New Collection
    Public LastDirectory As String = ""
    Public drf As New Collection
    Public sifre As New sifre
    Public RegisteredFileType As New FreeFtp.FileTypeAndIcon.RegisteredFileType
    Public chmode As New chm

    ''' <summary>
    ''' Get and Set pass straight through to currentSize without validation.
    ''' </summary>
    Public Property CurrentImageSize() As ImageSize
        Get
            Return currentSize
        End Get
        Set(ByVal value As ImageSize)
            currentSize = value
        End Set
    End Property


    Sub New()

        ' Bu çağrı tasarımcı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlatmalar yapın.

    End Sub
    Public Function GetCredentials() As String()


        result = Nothing


        Return result

    End Function

    Private Sub Form1_Click(sender As System.Object, e As System.EventArgs) Handles Me.Click

    End Sub

    
    ''' <summary>
    ''' Only text data is accepted, with the Copy effect; anything else gets None, which refuses the
    ''' drop.
    ''' </summary>
    Private Sub Form1_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter


        If e.Data.GetDataPresent(DataFormats.Text) Then

            e.Effect = DragDropEffects.Copy

        Else

            e.Effect = DragDropEffects.None

        End If



    End Sub

    ''' <summary>
    ''' Stores fd.SelectedPath in the fp setting, and Save writes it out so the next run can read
    ''' it.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.fp = fd.SelectedPath
        My.Settings.Save()
    End Sub

 

End Class
