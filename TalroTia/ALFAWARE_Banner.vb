' A news banner that downloads a news text from an XML file on a remote path and scrolls it one
' character at a time through a label. The scrolling runs on a background thread, n_t. Each label
' or menu change is passed to the UI thread with Invoke through the shared fields pLbl_Text and
' Visit_URL. Timer1 calls Download_News_PerHour, which restarts the scroll thread only when the
' text has changed. A context menu stops or restarts scrolling and, when the text holds a "www"
' address, opens it in the browser.
Imports System.Windows.Forms
Imports System
Imports System.IO
Imports System.Xml
Imports System.Net

Public Class Alfaware_Banner

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The thread is created here but not started. It is replaced by a new Thread each time
    ''' scrolling restarts, because an aborted thread cannot be started again.
    ''' </summary>
    Public n_t As New System.Threading.Thread(AddressOf Scroll_News)

#Region " Local Variables "

    Private Visit_URL As String = ""
    ''' <summary>
    ''' News_Str is the text now scrolling. Temp_News_Str receives the downloaded or fallback text
    ''' and is compared with News_Str to decide whether to restart the scroll.
    ''' </summary>
    Private News_Str As String = "", Temp_News_Str As String = ""
    Private pApplication_Folder As String = ""

    ''' <summary>
    ''' While this is True, label updates are skipped.
    ''' </summary>
    Private Start_Disposing As Boolean = False

    Private pRemotePath As String = ""
    Private pScroll_State As String = "Running"
    ''' <summary>
    ''' Buffer the scroll thread fills before asking the UI thread to copy it into the label.
    ''' </summary>
    Private pLbl_Text As String = ""
    Private Cursor_Type As Cursor
#End Region

#Region " Insert If Statement for Change Cursor Value "

    ''' <summary>
    ''' Only objName "Cursor" has any effect, and the last two parameters are ignored. The cursor is
    ''' kept in a field so SetCursorValue can apply it on the UI thread.
    ''' </summary>
    Private Sub Set_Cursor_PropertyValue(ByVal objName As String, ByVal oCursor_Type As Cursor, Optional ByVal oStBar_List As String = "", Optional ByVal oParamName As String = "")
        If objName = "Cursor" Then
            Cursor_Type = oCursor_Type
            Me.Invoke(New MethodInvoker(AddressOf Me.SetCursorValue))
        End If
    End Sub


    Private Sub SetCursorValue()
        Me.Cursor = Cursor_Type
    End Sub

#End Region

#Region "ThreadSafe Call for Change Label Values"

    ''' <summary>
    ''' Any exception from Invoke is swallowed, so a failed marshal leaves the label unchanged.
    ''' </summary>
    Private Sub Set_ThreadSafe_Value()
        Try
            If Start_Disposing = False Then
                Me.Invoke(New MethodInvoker(AddressOf Me.Set_Lbl_Value))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Set_Lbl_Value()
        If Start_Disposing = False Then
            lbl_News_Str.Text = pLbl_Text
        End If
    End Sub
#End Region

#Region " Scroll the Company News "

    Private Sub Scroll_News()
        Dim ctr, ctn, ctf As Integer

        With News_Str

            'Είναι Internet Address?
            If InStr(News_Str, "www") > 0 Then
                If InStr(Mid(News_Str, InStr(News_Str, "www")), " ") > 0 Then
                    Visit_URL = Mid(Mid(News_Str, InStr(News_Str, "www")), 1, InStr(Mid(News_Str, InStr(News_Str, "www")), " ") - 1)
                Else
                    Visit_URL = Mid(News_Str, InStr(News_Str, "www"))
                End If
            Else
                Visit_URL = ""
            End If

            'Να προστεθεί επιλογή επίσκεψης στον δικτυακό τόπο ΜΟΝΟ ΑΝ εμπεριέχει διεύθυνση Internet
            Me.Invoke(New MethodInvoker(AddressOf Me.Build_Scroll_Menu))

            'Καθαρισμός Label από περεχόμενα
            pLbl_Text = ""
            Me.Invoke(New MethodInvoker(AddressOf Me.Set_Lbl_Value))

            'Κενός Χώρος
            pLbl_Text = Space(127)
            Me.Invoke(New MethodInvoker(AddressOf Me.Set_Lbl_Value))

            ' Read after the padding is applied, so ctn is the 127-character width. That many
            ' trailing spaces scroll the last character fully out of view.
            ctn = lbl_News_Str.Text.Length
            For ctr = 1 To News_Str.Length
                ' Drops the first character and appends the next news character, which keeps the
                ' label width constant. At 110 ms a step, a 200-character text takes about 22
                ' seconds.
                pLbl_Text = Mid(lbl_News_Str.Text, 2) & Mid(News_Str, ctr, 1)
                Me.Invoke(New MethodInvoker(AddressOf Me.Set_Lbl_Value))
                Threading.Thread.Sleep(110)

                If ctr = News_Str.Length Then
                    ' Setting ctr to 0 lets Next raise it to 1, so the text starts over after the
                    ' blank run-out.
                    ctr = 0
                    For ctf = 1 To ctn
                        pLbl_Text = Mid(lbl_News_Str.Text, 2) & " "
                        Me.Invoke(New MethodInvoker(AddressOf Me.Set_Lbl_Value))
                        Threading.Thread.Sleep(110)
                    Next
                End If

            Next

        End With

    End Sub

    ''' <summary>
    ''' Called through Invoke from the scroll thread. The "stop" item is always added, and the
    ''' "visit" item only when an address was found.
    ''' </summary>
    Private Sub Build_Scroll_Menu()
        If Visit_URL <> "" Then
            'Πρέπει πρώτα να καθαριστεί το Menι....για να δεσμευτεί με τα καινούρια στοιχεία επιλογής
            If ContxtMenu_Banner.MenuItems.Count > 0 Then ContxtMenu_Banner.MenuItems.Clear()
            ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", New System.EventHandler(AddressOf Control_BannerScroll))
            ContxtMenu_Banner.MenuItems.Add("Επίσκεψη Δικτυακού Τόπου", New System.EventHandler(AddressOf Control_BannerScroll))

        Else
            If ContxtMenu_Banner.MenuItems.Count > 0 Then ContxtMenu_Banner.MenuItems.Clear()
            ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", New System.EventHandler(AddressOf Control_BannerScroll))
        End If
    End Sub

#End Region

#Region " Contect Menu Surcturing... Start/Stop Scrolling "

    ''' <summary>
    ''' Dispatches on the late-bound sender.text, so the captions here and in Build_Scroll_Menu must
    ''' match exactly.
    ''' </summary>
    Private Sub Control_BannerScroll(ByVal sender As Object, ByVal s As System.EventArgs)
        Dim Err As Exception

        Try
            If sender.text = "Διακοπή Κύλισης" Then    'Έχει πατηθεί το Κουμπί Διακοπής Κύλισης του Banner
                n_t.Abort()
                ' Join waits until the aborted thread has ended before the state and menu are
                ' changed.
                n_t.Join()
                pScroll_State = "Stopped"

                If Visit_URL <> "" Then 'Εμφάνιση και Κουμπιού για Επίσκεψη Internet Address
                    ContxtMenu_Banner.MenuItems.Clear()
                    ContxtMenu_Banner.MenuItems.Add("Έναρξη Κύλισης", New System.EventHandler(AddressOf Control_BannerScroll))
                    ContxtMenu_Banner.MenuItems.Add("Επίσκεψη Δικτυακού Τόπου", New System.EventHandler(AddressOf Control_BannerScroll))
                Else
                    ContxtMenu_Banner.MenuItems.Clear()
                    ContxtMenu_Banner.MenuItems.Add("Έναρξη Κύλισης", New System.EventHandler(AddressOf Control_BannerScroll))
                End If

            ElseIf sender.text = "Έναρξη Κύλισης" Then  'Έχει πατηθεί το Κουμπί Έναρξης Κύλισης του Banner
                pScroll_State = "Running"
                n_t = New System.Threading.Thread(AddressOf Scroll_News)
                n_t.Start()

                ContxtMenu_Banner.MenuItems.Clear()
                ContxtMenu_Banner.MenuItems.Add("Διακοπή Κύλισης", New System.EventHandler(AddressOf Control_BannerScroll))

            Else                                        'Έχει πατηθεί το Κουμπί Επίσκεψης Internet Address του Banner
                Dim Visit_Uri As Uri = Nothing
                If Uri.TryCreate("http://" & Visit_URL, UriKind.Absolute, Visit_Uri) AndAlso Visit_Uri.Scheme = Uri.UriSchemeHttp Then
                    Process.Start(Visit_Uri.AbsoluteUri)
                End If

            End If
        Catch Err

            MessageBox.Show("Παρουσιάστηκε πρόβλημα ελέγχου κύλισης." & Chr(13) & Chr(10) & "[" & Err.Message & "]")

        End Try
    End Sub

#End Region

#Region "Timer Event fot Check for News per hour"

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Download_News_PerHour()
    End Sub

    ''' <summary>
    ''' The timer is stopped during the download so ticks cannot overlap, then restarted at the end.
    ''' Get_Read_News throws only while no news is shown yet, and in that case a dated error text is
    ''' scrolled instead.
    ''' </summary>
    Public Sub Download_News_PerHour()
        Timer1.Stop()
        Try
            Get_Read_News()
        Catch ex As Exception

            ' The 404 case is recognised by matching text in the exception message.
            If InStr(ex.Message, "(404) Not Found") > 0 Then
                Temp_News_Str = CStr(Now().Date) & "   - Αδύνατη Ανάγνωση ενημερωτικού αρχείου με 'Νέα Εταιρείας' - "
            Else
                Temp_News_Str = CStr(Now().Date) & "   - Αδύνατη Σύνδεση με Διαδίκτυο για έλεγχο 'Νέα Εταιρείας' - "
            End If
        End Try

        ' Identical text leaves the running thread alone, so the scroll is not reset every hour.
        If News_Str <> Temp_News_Str Then
            If n_t.ThreadState = Threading.ThreadState.Running Or n_t.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                n_t.Abort()
                n_t.Join()
                n_t.Interrupt()
                pScroll_State = "Stopped"
            End If

            News_Str = Temp_News_Str
            n_t = New System.Threading.Thread(AddressOf Scroll_News)
            n_t.Start()
            pScroll_State = "Running"
        End If

        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Downloads pRemotePath/pApplication_Folder/Alfaware_News/Company_News.xml without caching
    ''' into StartupPath\1032, reads it, then deletes the local copy.
    ''' </summary>
    Public Sub Get_Read_News()
        Dim objlist As XmlNodeList
        Dim objWClient As New WebClient

        Try

            If Not System.IO.Directory.Exists(Application.StartupPath & "\1032") Then
                MkDir(Application.StartupPath & "\1032")
            End If

            objWClient.CachePolicy = New Net.Cache.HttpRequestCachePolicy(Net.Cache.HttpRequestCacheLevel.NoCacheNoStore)
            objWClient.DownloadFile(pRemotePath & "/" & pApplication_Folder & "/Alfaware_News/Company_News.xml", Application.StartupPath & "\1032" & "\Company_News.xml")

            Dim _XmlDocument As New XmlDocument
            ' With no resolver, external DTDs and entities are not fetched while loading.
            _XmlDocument.XmlResolver = Nothing
            _XmlDocument.Load(Application.StartupPath & "\1032" & "\Company_News.xml")

            objlist = _XmlDocument.SelectNodes("/update/infos")

            ' If no /update/infos node exists, objlist(0) throws and the Catch branch handles it.
            ' Text is taken only when the name attribute contains "COMPANY NEWS".
            If Not objlist(0).Attributes.GetNamedItem("name") Is Nothing Then
                If InStr(objlist(0).Attributes.GetNamedItem("name").Value, "COMPANY NEWS") > 0 Then

                    ' Line breaks become two spaces so the news scrolls as one line.
                    Temp_News_Str = objlist(0).ChildNodes.Item(0).InnerText.Replace(Chr(13) & Chr(10), "  ")

                End If
            End If

            'Διαγραφή του αρχείου company_news.xml από τον φάκελο του χρήστη, γιατί δεν χρειάζεται πλέον
            File.Delete(Application.StartupPath & "\1032" & "\Company_News.xml")
        Catch ex As Exception
            ' With nothing shown yet, the error goes to the caller. Otherwise the old text is
            ' kept, so the comparison finds no change.
            If News_Str = "" Then
                Throw ex

            Else
                Temp_News_Str = News_Str
            End If
        Finally
            objWClient.Dispose()
        End Try
    End Sub

#End Region

#Region " Location of the Remote File "

    Public Property Banner_Application_Folder() As String

        Get
            If pApplication_Folder = "" Then
                Return ""
            Else
                Return pApplication_Folder
            End If
        End Get

        Set(ByVal Value As String)
            pApplication_Folder = Value
        End Set

    End Property

    ''' <summary>
    ''' Timer1's interval, in milliseconds, between news downloads.
    ''' </summary>
    Public Property Banner_Timer_Interval() As Integer

        Get
            Return Timer1.Interval
        End Get

        Set(ByVal Value As Integer)
            Timer1.Interval = Value
        End Set

    End Property

    ''' <summary>
    ''' Base URL of the news file. It needs no trailing slash, because Get_Read_News adds "/".
    ''' </summary>
    Public Property Banner_Remote_Path() As String

        Get
            Return pRemotePath
        End Get

        Set(ByVal Value As String)
            pRemotePath = Value
        End Set

    End Property

#End Region

End Class
