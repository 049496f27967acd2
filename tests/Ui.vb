Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one thread, where My.Forms.Form1 is the program's main window, and
''' gives the tests the folders, the server and the answers to the program's prompts.
''' </summary>
Module Ui

    Private ReadOnly isler As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = UiBaslat()

    Private Function UiBaslat() As Thread
        Dim t As New Thread(Sub()
                                For Each yap As Action In isler.GetConsumingEnumerable()
                                    yap()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(ByVal body As Action)
        Dim hata As ExceptionDispatchInfo = Nothing
        Using bitti As New ManualResetEventSlim()
            isler.Add(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              hata = ExceptionDispatchInfo.Capture(ex)
                          End Try
                          If cevapci IsNot Nothing Then cevapci.Stop()
                          For Each fr As Form In Application.OpenForms.Cast(Of Form).ToList()
                              fr.Dispose()
                          Next
                          bitti.Set()
                      End Sub)
            If Not bitti.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("the test waited a minute, maybe on a prompt")
        End Using
        ' Mono's finalizers of controls fail once the display is gone: the windows are closed
        ' above and their finalizers run now.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If hata IsNot Nothing Then hata.Throw()
    End Sub

    ''' <summary>The pure-ftpd account's folder (FTP_ROOT), emptied for each test.</summary>
    ReadOnly Property FtpRoot As String
        Get
            Return If(Environment.GetEnvironmentVariable("FTP_ROOT"), "/srv/freeftp")
        End Get
    End Property

    ''' <summary>Writes files ("a/b.txt") and folders ("a/") under root.</summary>
    Sub Yap(ByVal root As String, ByVal ParamArray paths() As String)
        For Each p As String In paths
            Dim full As String = Path.Combine(root, p)
            If p.EndsWith("/") Then
                Directory.CreateDirectory(full)
            Else
                Directory.CreateDirectory(Path.GetDirectoryName(full))
                File.WriteAllText(full, "text of " & p)
            End If
        Next
        If root = FtpRoot Then Process.Start("chown", "-R demo " & FtpRoot).WaitForExit()
    End Sub

    ''' <summary>A new empty local folder.</summary>
    Function YerelKlasor() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "freeftp-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Sub SunucuyuBosalt()
        For Each d As String In Directory.GetDirectories(FtpRoot)
            Directory.Delete(d, True)
        Next
        For Each f As String In Directory.GetFiles(FtpRoot)
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' A new start of the program: the old main window closes, the settings are read again and
    ''' Form1 opens on the local folder (or the one in My.Settings.fp when yerel is Nothing).
    ''' </summary>
    Function Basla(ByVal yerel As String) As Form1
        If My.Forms.Form1 IsNot Nothing Then My.Forms.Form1.Close()
        My.Forms.Form1 = Nothing
        My.Settings.Reload()
        If yerel IsNot Nothing Then My.Settings.fp = yerel
        Dim f As Form1 = My.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Starts on a new local folder and connects to the emptied server.</summary>
    Function Baglan(ByVal ParamArray sunucu() As String) As Form1
        SunucuyuBosalt()
        Yap(FtpRoot, sunucu)
        Dim f As Form1 = Basla(YerelKlasor())
        f.ComboBox1.Text = "127.0.0.1:2121"
        f.TextBox2.Text = "demo"
        f.TextBox3.Text = "demo"
        Olay(f.PictureBox3, "OnClick", EventArgs.Empty)
        Return f
    End Function

    ''' <summary>
    ''' Raises an event of a control as the user would, through its On... method: Olay(lw,
    ''' "OnDoubleClick", EventArgs.Empty) runs the handler that Handles lw.DoubleClick.
    ''' </summary>
    Sub Olay(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public,
                              Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    Sub Tus(ByVal c As Control, ByVal key As Keys)
        Olay(c, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>The texts of the prompts that Cevapla answered.</summary>
    Public Sorular As New List(Of String)
    Private cevapci As Windows.Forms.Timer

    ''' <summary>
    ''' Answers the next prompts (MsgBox, InputBox) in turn: with a button's text ("Yes", "No",
    ''' "OK"), or with "=text", which types text into an InputBox and presses OK.
    ''' </summary>
    Sub Cevapla(ByVal ParamArray cevaplar() As String)
        Dim kalan As New Queue(Of String)(cevaplar)
        Dim goruldu As New HashSet(Of Form)
        If cevapci IsNot Nothing Then cevapci.Stop()
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        cevapci = t
        Sorular.Clear()
        AddHandler t.Tick, Sub()
                               Dim fr As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) Not x.IsDisposed AndAlso x.Visible AndAlso x.Modal AndAlso Not goruldu.Contains(x))
                               If fr Is Nothing Then Return
                               goruldu.Add(fr)
                               Dim cevap As String = kalan.Dequeue()
                               If kalan.Count = 0 Then t.Stop()
                               Dim metin = fr.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                               Sorular.Add(If(metin Is Nothing, fr.Text, metin.GetValue(fr)))
                               If cevap.StartsWith("=") Then
                                   fr.Controls.OfType(Of TextBox).First().Text = cevap.Substring(1)
                                   cevap = "OK"
                               End If
                               Dim dugme As Button = fr.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = cevap)
                               If dugme Is Nothing Then Throw New Exception(String.Join("|", fr.Controls.OfType(Of Button).Select(Function(b) b.Text)))
                               dugme.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>The names in a list, in its order; "sirala" sorts them (a local folder lists in
    ''' the file system's order).</summary>
    Function Adlar(ByVal lv As ListView, Optional ByVal sirala As Boolean = False) As String
        Dim metinler = lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)
        Return String.Join(",", If(sirala, metinler.OrderBy(Function(a) a, StringComparer.Ordinal), metinler))
    End Function

    Sub Sec(ByVal lv As ListView, ByVal ParamArray adlar() As String)
        For Each i As ListViewItem In lv.Items
            i.Selected = adlar.Contains(i.Text)
        Next
    End Sub

End Module
