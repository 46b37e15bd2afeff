' Builds and sends the email for a report of employees who worked fewer hours than a limit over a
' date range, and holds the form's empty control event handlers. GetMessageTemplate reads the hour
' limit and the two date pickers and wraps a sentence about them in a fixed HTML table. The
' resulting string is meant as the HTML body for either SendEmailOutlook7, which drives a local
' Outlook through COM interop, or SendEmailGmail, which sends over SMTP with System.Net.Mail.
' ValidateEmail checks an address string with a regular expression and is independent of both
' senders.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.IO

Imports System.Text.RegularExpressions
Imports System.Management
Imports System.Net
Imports System.Net.Mail

Partial Public Class frm_WeekWorkHrReportCaller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the full HTML body, or Nothing if building it throws, after ShowErrorMessage has
    ''' reported the exception.
    ''' </summary>
    Private Function GetMessageTemplate() As String
        Try
            Dim sBody As String

            sBody = ""

            ' A limit typed as "7.30" reads "7:30 Hrs" here, and both dates print as two-digit
            ' day, abbreviated month and four-digit year, ignoring the time of day.
            sBody = "Please find the attachment of the employees who have worked less than " & txt_WorkHr.Text.Replace(".", ":") & " Hrs from period " & dtp_From.Value.Date.ToString("dd-MMM-yyyy") & " to " & dtp_Till.Value.Date.ToString("dd-MMM-yyyy") & " "

            ' The right-hand side is evaluated before the assignment, so the sentence from the
            ' previous step is read from sBody and embedded in the second pre block before sBody
            ' is overwritten with the whole table. The header cell prints DateTime.Now in the
            ' current culture's default format.
            sBody = "<table align='center' style ='width: 800px;border-collapse: collapse;'>" & _
                        "<tr style='background-color: black;height:25px;width:800px;'>" & _
                            "<td style ='border-collapse: collapse;border-top: 1px solid black;text-align:left;padding-left:5px;'><pre style='font-family:verdana;color:yellow;font-size:18px;'>DalraBex Email</pre></td>" & _
                            "<td style ='border-collapse: collapse;border-top: 1px solid black;text-align: right;padding-right:5px;'><pre style='font-family:verdana;color:white;font-size:12px;'>On Dated : " & DateTime.Now.ToString & "</pre><td>" & _
                        "</tr>" & _
                        "<tr >" & _
                            "<td colspan='2' style ='width:800px;border:1px solid black;padding-left:5px;' valign ='top''><pre style='font-family:verdana;color:navy;font-size:12px;'>Dear Sir/Madam,</pre>" & _
                            "<pre style='font-family:verdana;color:navy;font-size:12px;width:780px;'>" & sBody & "<br/><br/><br/>Thanks & Regards <br/><br/>DalraBex</pre></td>" & _
                        "</tr>" & _
                        "<tr >" & _
                            "<td style ='width:800px;height:20px;border:1px solid black;padding-left:5px;' colspan='2'><pre style='font-family:verdana;color:navy;font-size:10px;width:780px;'>Please do not reply this mail, As this mail Id is not checked and this is a system generated message</pre></td>" & _
                        "</tr>" & _
                  "</table>"

            Return sBody
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Function
    ''' <summary>
    ''' Sends one HTML message with one attachment through the Outlook object model and returns True
    ''' once Send returns. Any exception makes it return False, and the error is only shown when a
    ''' file named debug.txt exists in the application path, so failures are otherwise silent.
    ''' </summary>
    Private Function SendEmailOutlook7(ByVal pTo As String, ByVal pSubject As String, ByVal pBody As String, ByVal strAttach As String, Optional ByVal pSenderNm As String = "DalraBex-No-Reply") As Boolean
        Try
            Dim sLogFiles As String = G_AplPath
            Dim oOutlook As New Microsoft.Office.Interop.Outlook.Application()
            ' CreateItem returns a generic Object, so the cast to MailItem is needed before
            ' HTMLBody and Attachments can be used.
            Dim oMessage As Microsoft.Office.Interop.Outlook.MailItem = DirectCast(oOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem), Microsoft.Office.Interop.Outlook.MailItem)
            oMessage.HTMLBody = pBody

            Dim oAttachment As Microsoft.Office.Interop.Outlook.Attachment
            Dim Subject As String
            ' This text becomes the attachment's display name in the Attachments.Add call, not the
            ' message subject, which comes from pSubject.
            Subject = "Emp Work Hrs"

            ' The attachment position is one past the end of the plain-text body that Outlook
            ' derives from HTMLBody, so the attachment sits after the message text.
            Dim iPos As Integer = CInt(oMessage.Body.Length + 1)
            Dim iSource As Integer = 1

            'Add one attachment
            oAttachment = oMessage.Attachments.Add(strAttach, iSource, iPos, Subject)

            oMessage.Subject = pSubject

            ' Add a recipient.
            Dim oRecips As Microsoft.Office.Interop.Outlook.Recipients = oMessage.Recipients

            ' Change the recipient in the next line if necessary.
            Dim oRecip As Microsoft.Office.Interop.Outlook.Recipient = oRecips.Add(pTo.Trim)
            ' Resolve checks the trimmed address against Outlook's address book; its result is not
            ' checked, so an unresolved recipient still reaches Send.
            oRecip.Resolve()

            ' Send.
            oMessage.Send()

            ' Clearing the COM references lets the interop wrappers be collected.
            oRecip = Nothing
            oRecips = Nothing
            oMessage = Nothing
            oOutlook = Nothing
            Return True
        Catch ex As Exception
            If File.Exists(G_AplPath & "debug.txt") Then
                ShowErrorMessage(ex)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Sends an HTML message with one attachment over SMTP, using pSmtpEmail as the server host
    ''' name and pGmailEmail as both the sender address and the login name. Only SmtpException is
    ''' caught and turned into False; a bad address format or a missing attachment file raises a
    ''' different exception that reaches the caller.
    ''' </summary>
    Private Function SendEmailGmail(ByVal pSmtpEmail As String, ByVal pGmailEmail As String, ByVal pGmailPassword As String, ByVal pTo As String, ByVal pSubject As String, ByVal pBody As String, ByVal pAttachmentPath As String, Optional pServerPort As Integer = 25) As Boolean
        Try
            Dim strAttachmentPath As String = Nothing
            Dim strDbName As String = Nothing
            Dim dt As New DataTable
            Using mailmessage As New MailMessage
            mailmessage.From = New MailAddress(pGmailEmail)
            ' To.Add accepts a comma-separated list, so pTo may hold several recipients.
            mailmessage.To.Add(pTo)
            mailmessage.Subject = pSubject

            mailmessage.IsBodyHtml = True
            mailmessage.Priority = MailPriority.High
            mailmessage.Attachments.Add(New Attachment(pAttachmentPath))

            mailmessage.Body = pBody
            ' The same HTML is also added as an explicit text/html alternate view, so the message
            ' carries the body both as Body and as a MIME alternative.
            Dim alterView As AlternateView = AlternateView.CreateAlternateViewFromString(mailmessage.Body, Nothing, Net.Mime.MediaTypeNames.Text.Html)
            mailmessage.AlternateViews.Add(alterView)
            Dim smtp As SmtpClient = New SmtpClient(pSmtpEmail) 'Gmail
            Dim credentials As NetworkCredential = New NetworkCredential(pGmailEmail, pGmailPassword) 'Source Mail id
            ' The port defaults to 25 unless the caller passes another, and with EnableSsl the
            ' client upgrades the connection to TLS after connecting.
            smtp.Port = pServerPort
            smtp.UseDefaultCredentials = False
            smtp.Credentials = credentials
            smtp.DeliveryMethod = SmtpDeliveryMethod.Network
            ' MaxIdleTime is in milliseconds, so the pooled connection is dropped almost
            ' immediately after the send instead of being reused.
            smtp.ServicePoint.MaxIdleTime = 2
            smtp.EnableSsl = True
            smtp.Send(mailmessage)

            mailmessage.Dispose()
            Return True
            End Using
        Catch ex As SmtpException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only for a non-empty address matching the pattern; a Nothing argument throws at
    ''' the Length check rather than returning False.
    ''' </summary>
    Private Function ValidateEmail(ByVal strEmail As String) As Boolean
        Dim strPattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim regEx As Regex = New Regex(strPattern)
        If (strEmail.Length = 0) Then
            Return False
        End If
        If (regEx.IsMatch(strEmail)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This and the handlers below have empty bodies, so the events they are attached to change
    ''' nothing. Each is bound through a Handles clause to a WithEvents control field, so the
    ''' handler must be deleted along with its control or the class will no longer compile.
    ''' </summary>
    Private Sub ddl_FileFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_FileFormat.SelectedIndexChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub RectangleShape4_Click(sender As Object, e As EventArgs) Handles RectangleShape4.Click

    End Sub

    Private Sub LineShape4_Click(sender As Object, e As EventArgs) Handles LineShape4.Click

    End Sub

    Private Sub RectangleShape1_Click(sender As Object, e As EventArgs) Handles RectangleShape1.Click

    End Sub

    Private Sub LineShape1_Click(sender As Object, e As EventArgs) Handles LineShape1.Click

    End Sub

    Private Sub dgv_ShiftGroup_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_ShiftGroup.CellContentClick

    End Sub

    ''' <summary>
    ''' The OnVaidationError events pass only a message string; every handler for them here ignores
    ''' it, so validation errors from the search boxes are not shown by these methods.
    ''' </summary>
    Private Sub txt_SearchShiftGroup_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchShiftGroup.OnVaidationError

    End Sub

    Private Sub dgv_Shift_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Shift.CellContentClick

    End Sub

    Private Sub txt_SearchShift_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchShift.OnVaidationError

    End Sub

    Private Sub Lbl_SearchShiftGrp_Click(sender As Object, e As EventArgs) Handles Lbl_SearchShiftGrp.Click

    End Sub

    Private Sub lbl_SearchShift_Click(sender As Object, e As EventArgs) Handles lbl_SearchShift.Click

    End Sub

    Private Sub tp_Shift_Click(sender As Object, e As EventArgs) Handles tp_Shift.Click

    End Sub

    Private Sub TC_Filteration_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TC_Filteration.SelectedIndexChanged

    End Sub

    Private Sub RectangleShape2_Click(sender As Object, e As EventArgs) Handles RectangleShape2.Click

    End Sub

    Private Sub LineShape2_Click(sender As Object, e As EventArgs) Handles LineShape2.Click

    End Sub

    Private Sub Lbl_FromDate_Click(sender As Object, e As EventArgs) Handles Lbl_FromDate.Click

    End Sub

    ''' <summary>
    ''' Errors reported by the hour-limit box are also ignored here, although GetMessageTemplate
    ''' later puts that box's text into the email as typed.
    ''' </summary>
    Private Sub txt_WorkHr_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_WorkHr.OnVaidationError

    End Sub

    Private Sub Lbl_DateTill_Click(sender As Object, e As EventArgs) Handles Lbl_DateTill.Click

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub lbl_FrmDay_Click(sender As Object, e As EventArgs) Handles lbl_FrmDay.Click

    End Sub

    Private Sub lbl_TillDay_Click(sender As Object, e As EventArgs) Handles lbl_TillDay.Click

    End Sub

    Private Sub tp_Main_Click(sender As Object, e As EventArgs) Handles tp_Main.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub dgv_Company_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Company.CellContentClick

    End Sub

    Private Sub txt_SearchComp_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchComp.OnVaidationError

    End Sub

    Private Sub Lbl_SearchComp_Click(sender As Object, e As EventArgs) Handles Lbl_SearchComp.Click

    End Sub

    Private Sub tp_Company_Click(sender As Object, e As EventArgs) Handles tp_Company.Click

    End Sub

    Private Sub dgv_Department_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Department.CellContentClick

    End Sub

    Private Sub txt_SearchDept_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchDept.OnVaidationError

    End Sub

    Private Sub Lbl_SearchDept_Click(sender As Object, e As EventArgs) Handles Lbl_SearchDept.Click

    End Sub

    Private Sub tp_Department_Click(sender As Object, e As EventArgs) Handles tp_Department.Click

    End Sub

    Private Sub dgv_Designation_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Designation.CellContentClick

    End Sub

    Private Sub txt_SearchDesig_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchDesig.OnVaidationError

    End Sub

    Private Sub Lbl_SearchDesig_Click(sender As Object, e As EventArgs) Handles Lbl_SearchDesig.Click

    End Sub

    Private Sub tp_Designation_Click(sender As Object, e As EventArgs) Handles tp_Designation.Click

    End Sub

    Private Sub dgv_Grade_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Grade.CellContentClick

    End Sub

    Private Sub txt_SearchGrade_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_SearchGrade.OnVaidationError

    End Sub

    Private Sub Lbl_SearchGrade_Click(sender As Object, e As EventArgs) Handles Lbl_SearchGrade.Click

    End Sub

    Private Sub tp_Grade_Click(sender As Object, e As EventArgs) Handles tp_Grade.Click

    End Sub

    Private Sub dgv_EmpList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_EmpList.CellContentClick

    End Sub

    Private Sub txt_Search_OnVaidationError(ByVal _ErrorMsg As String) Handles txt_Search.OnVaidationError

    End Sub

    Private Sub lbl_Search_Click(sender As Object, e As EventArgs) Handles lbl_Search.Click

    End Sub

    Private Sub lblNoOfEmp_Click(sender As Object, e As EventArgs) Handles lblNoOfEmp.Click

    End Sub

    Private Sub tp_Employee_Click(sender As Object, e As EventArgs) Handles tp_Employee.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Lbl_Header_Click(sender As Object, e As EventArgs) Handles Lbl_Header.Click

    End Sub

    ''' <summary>
    ''' The handler draws nothing, so the header panel keeps its default painting.
    ''' </summary>
    Private Sub pnl_Header_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnl_Header.Paint

    End Sub
End Class
