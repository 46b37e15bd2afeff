Imports System.IO

''' <summary>
''' Video help. Lists the help videos of the Video folder beside the program, one file a topic named
''' after the tag the screens pass (DEVICE_PUNCHDOWN.mp4, PRODUCTLIC.wmv, ...), and plays the chosen
''' one in the system's player. Opened with a tag that topic is chosen; without one (CBT help) the
''' first. A topic without a video file says so.
''' </summary>
Public Class frmVideo

    Private ReadOnly strTag As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal strTag As String)
        Me.New()
        Me.strTag = strTag
    End Sub

    Private Function VideoFolder() As String
        Return G_AplPath & "\Video"
    End Function

    ''' <summary>The video file of a topic, or "" when there is none.</summary>
    Private Function VideoFile(ByVal strTopic As String) As String
        If Not Directory.Exists(VideoFolder()) Then Return ""
        For Each strFile As String In Directory.GetFiles(VideoFolder())
            If Path.GetFileNameWithoutExtension(strFile).ToUpper = strTopic.ToUpper Then Return strFile
        Next
        Return ""
    End Function

    Private Sub frmVideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lst_Video.Items.Clear()
        If Directory.Exists(VideoFolder()) Then
            For Each strFile As String In Directory.GetFiles(VideoFolder()).OrderBy(Function(f) f)
                lst_Video.Items.Add(Path.GetFileNameWithoutExtension(strFile))
            Next
        End If
        If strTag <> "" AndAlso Not lst_Video.Items.Cast(Of String).Any(Function(s) s.ToUpper = strTag.ToUpper) Then
            lst_Video.Items.Add(strTag)
        End If
        If strTag <> "" Then
            lst_Video.SelectedIndex = lst_Video.Items.Cast(Of String).ToList.FindIndex(Function(s) s.ToUpper = strTag.ToUpper)
        ElseIf lst_Video.Items.Count > 0 Then
            lst_Video.SelectedIndex = 0
        Else
            lbl_Status.Text = "No help video is installed."
            btn_Play.Enabled = False
        End If
    End Sub

    Private Sub lst_Video_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_Video.SelectedIndexChanged
        If lst_Video.SelectedItem Is Nothing Then Exit Sub
        Dim strFile As String = VideoFile(lst_Video.SelectedItem.ToString)
        btn_Play.Enabled = strFile <> ""
        If strFile = "" Then
            lbl_Status.Text = "No video available for " & lst_Video.SelectedItem.ToString & "."
        Else
            lbl_Status.Text = Path.GetFileName(strFile)
        End If
    End Sub

    Private Sub btn_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Play.Click, lst_Video.DoubleClick
        Try
            Dim strFile As String = VideoFile(lst_Video.SelectedItem.ToString)
            If strFile <> "" Then Process.Start(strFile)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
