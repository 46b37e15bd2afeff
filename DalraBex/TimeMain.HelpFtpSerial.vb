' Part of the main form that drives the help, FTP and serial-specific buttons. A timer blinks the
' video-help button, and clicking that button opens a video form for the current tag. Other
' buttons open the FTP setting, manual punch download and manual FTP dialogs modally. One button
' picks a report or maintenance form by matching strSerialNo against fixed lists. ShowSerialNo
' sets the displayed serial and can overwrite strSerialNo, which changes what that button opens.
Imports System.Net.Mail

Imports System.Drawing.Image
Imports System.IO
Imports Microsoft.Win32


Imports System.Security.Cryptography




Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick swaps the colors. A yellow background turns red with white text, and any other
    ''' background turns yellow with black text, so the button blinks at the timer's interval.
    ''' </summary>
    Private Sub Timer_VidoHelp_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles Timer_VidoHelp.Tick
        Try
            If btn_VideoHelp.BackColor = Color.Yellow Then
                btn_VideoHelp.BackColor = Color.Red
                btn_VideoHelp.ForeColor = Color.White
            Else
                btn_VideoHelp.BackColor = Color.Yellow
                btn_VideoHelp.ForeColor = Color.Black
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_VideoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VideoHelp.Click
        Try
            ' strVTag is passed to the video form's constructor, and ShowDialog blocks until the
            ' user closes it.
            Dim f As New frmVideo(strVTag)
            f.ShowInTaskbar = True
            f.ShowDialog()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each of these buttons opens its dialog modally, so the main form waits until the dialog
    ''' closes.
    ''' </summary>
    Private Sub btn_FTPConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FTPConfig.Click
        Dim f As New frmFtpSetting
        f.ShowDialog()
    End Sub

    Private Sub btn_ManualPunchDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ManualPunchDownload.Click
        Dim f As New frmERPMannual
        f.ShowDialog()
    End Sub

    Private Sub btn_ManualFTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ManualFTP.Click
        Dim f As New frmFTPMannual
        f.ShowDialog()

    End Sub

    Private Sub btn_Spalier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Spalier.Click

        ' The branches are tested in order and the first match wins, so a serial listed in more
        ' than one group opens only the first group's form. Comparisons that use ToUpper also
        ' match a lower-case serial; the rest need exact case. A serial in no list does nothing.
        If strSerialNo = "S81351319" Or
            strSerialNo.ToUpper = "S41541031" Or
            strSerialNo.ToUpper = "S41563660" Or
            strSerialNo.ToUpper = "S81352245" Or
            strSerialNo = "S61565659" Or
            strSerialNo = "S51540252" Or
            strSerialNo.ToUpper = "S41541847" Or
            strSerialNo.ToUpper = "S51563911" Or
            strSerialNo.ToUpper = "S51672590" Or
            strSerialNo = "F71650319" Or
            strSerialNo = "S41632849" Or
            strSerialNo = "S71628415" Or
            strSerialNo = "S71536763" Or
            strSerialNo = "S81536046" Or
            strSerialNo = "S81569499" Or
            strSerialNo = "F71651434" Or
            strSerialNo = "S91458660" Or
            strSerialNo = "S41541119" Or
            strSerialNo = "S41562194" Or
            strSerialNo = "S71536504" Or
            strSerialNo = "F71654538" Or
            strSerialNo = "S21454543" Or
            strSerialNo = "S51539131" Or
            strSerialNo = "S71566675" Or
            strSerialNo = "F31861262" Or
            strSerialNo = "S81568116" Or
            strSerialNo = "S91778831" Or
            strSerialNo = "F81744764" Or
            strSerialNo = "S81352656" Or
            strSerialNo = "S71536867" Or
            strSerialNo = "S71537155" Or
            strSerialNo = "F51842194" Or
            strSerialNo = "F91743870" Or
            strSerialNo = "S51631944" Or
            strSerialNo = "S71627480" Or
            strSerialNo = "F51841733" Or
            strSerialNo = "S61565650" Or
            strSerialNo = "F81746732" Or
            strSerialNo = "S41562054" Or
            strSerialNo = "F51862471" Then

            Dim f As New frm_Espalier_DailyInOut("ESPALIER", "Employee's Punch Record", strDbtype)
            f.ShowDialog()

        ElseIf strSerialNo.ToUpper = "S71446959" Or
            strSerialNo.ToUpper = "S71447389" Or
            strSerialNo.ToUpper = "S71447161" Then

            ' The daily punch report receives the fixed argument 2 along with the database type.
            Dim f As New frm_MultiInOut("DAILY", "Punch Report", 2, strDbtype)
            f.ShowDialog()

        ElseIf strSerialNo.ToUpper = "S91458134" Or
            strSerialNo.ToUpper = "S01443524" Then

            Dim f As New frmDeleteAllTran
            f.ShowDialog()

        ElseIf strSerialNo.ToUpper = "S41562796" Or
            strSerialNo.ToUpper = "S41542561" Or
            strSerialNo.ToUpper = "S81352245" Then

            ' The weekly work-hour caller starts with empty strings and zero for its first three
            ' arguments.
            Dim f As New frm_WeekWorkHrReportCaller("", "", 0, strDbtype)
            f.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Sets the serial label, choosing the value from dtValid when an offline license file is
    ''' present.
    ''' </summary>
    Private Sub ShowSerialNo()
        Try
            If IO.File.Exists(G_AplPath & "\" & "Lic_Offline.ini") = True Then
                ' Only the date part of dtValid is compared, so its time of day does not matter.
                ' Branches that set only the label leave strSerialNo unchanged for the serial
                ' button.
                If dtValid.Date = Convert.ToDateTime("2018-12-31").Date Then
                    lbl_SerialNo.Text = "S21450412"
                ElseIf dtValid.Date = Convert.ToDateTime("2018-11-01").Date Then
                    lbl_SerialNo.Text = "S91778831"
                    strSerialNo = "S91778831"
                ElseIf dtValid.Date = Convert.ToDateTime("2019-02-07").Date Then
                    lbl_SerialNo.Text = "S91725489"
                    strSerialNo = "S91725489"
                ElseIf dtValid.Date = Convert.ToDateTime("2021-09-25").Date Or
                        dtValid.Date = Convert.ToDateTime("2021-11-25").Date Then
                    lbl_SerialNo.Text = "S81350962"
                    strSerialNo = "S81350962"
                    ' This is the only branch that also sets strSerial.
                    strSerial = "S81350962"
                Else
                    lbl_SerialNo.Text = "S41541251"
                End If
            Else
                ' Without the offline file, the label simply mirrors strSerialNo.
                lbl_SerialNo.Text = strSerialNo
            End If
            ' Refresh repaints the label right away instead of waiting for the next paint cycle.
            lbl_SerialNo.Refresh()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
