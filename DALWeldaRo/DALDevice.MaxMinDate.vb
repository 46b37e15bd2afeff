' Looks up the earliest or latest date held in one of several tables and counts the rows in
' Device_info. GetMax_MinDate first picks an SQL Server, Access or Oracle-style query by database
' type, caller code and MIN/MAX choice. Each function then stores its query in the shared SQL
' member and calls FillDataSet. FillDataSet takes no query text of its own, so SQL must be
' assigned before each call. Both functions rethrow failures as a new Exception that carries the
' original message and inner exception.
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports DataAccessLayer
Imports Oracle.DataAccess.Types
Imports Oracle.DataAccess.Client
Imports System.DBNull

Partial Public Class DALDevice
    Inherits DALBase
#Region "User Define Functions"

    ''' <summary>
    ''' intCaller chooses the table. Codes 0–3 read punch records, 8/9 leave entries, 10 shift
    ''' schedules and 24 join dates, while 25 and 26 exist only for SQL Server. If intCaller matches
    ''' no Case, or strMaxMin is neither MIN nor MAX, SQL keeps whatever value it held before, and
    ''' that query runs. If the result table has no rows, the function returns the default Date
    ''' value.
    ''' </summary>
    Public Function GetMax_MinDate(ByVal intCaller As Integer, ByVal strMaxMin As String, Optional ByVal strDbtype As String = "SQL") As Date
        Try
            Dim dsDateInfo As New DataSet
            ' ToUpper makes the type test case-insensitive, so "sql" or "Sql" take this branch.
            ' Any value other than SQL or ACCESS falls through to the Oracle-style branch.
            If strDbtype.ToUpper() = "SQL" Then
                Select Case intCaller
                    Case 0, 1, 2, 3
                        If strMaxMin.ToUpper() = "MIN" Then
                            ' Style 102 renders yyyy.mm.dd, and varchar(10) keeps only that date
                            ' part. Casting back gives midnight, so a punch at 14:30 becomes
                            ' midnight of the same day. Min over this text orders like the dates
                            ' themselves. isnull returns 1900-01-01 when the table is empty.
                            SQL = "Select isnull(cast(min(convert(varchar(10),Punch_RawDate,102)) as datetime),'01/01/1900') as GetDate from Tran_DeviceAttRec"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select isnull(cast(max(convert(varchar(10),Punch_RawDate,102)) as datetime),'01/01/1900') as GetDate from Tran_DeviceAttRec"
                        End If
                    Case 8, 9
                        If strMaxMin.ToUpper() = "MIN" Then
                            ' These leave queries have no isnull, so an empty table yields NULL,
                            ' which the DBNull check after FillDataSet turns into 1900-01-01.
                            SQL = "Select cast(min(convert(varchar(10),leave_from,102)) as datetime) as GetDate from emp_leave_entry"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            ' MAX reads leave_till while MIN reads leave_from, so the pair spans
                            ' from the earliest leave start to the latest leave end.
                            SQL = "Select cast(max(convert(varchar(10),leave_till,102)) as datetime) as GetDate from emp_leave_entry"
                        End If
                    Case 10
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select isnull(cast(min(convert(varchar(10),month_date,102)) as datetime),'01/01/1900') as GetDate from emp_shift_schedule"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select isnull(cast(max(convert(varchar(10),month_date,102)) as datetime),'01/01/1900') as GetDate from emp_shift_schedule"
                        End If
                    Case 24
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select isnull(cast(min(convert(varchar(10),join_date ,102)) as datetime),'01/01/1900') as GetDate from employees"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            ' For code 24, MAX returns today's date with the time removed rather
                            ' than a value from employees.
                            SQL = "Select isnull(cast(convert(varchar(10),GetDate(),102) as datetime),'01/01/1900') as GetDate"
                        End If
                    Case 25
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select isnull(cast(min(convert(varchar(10),tran_date,102)) as datetime),'01/01/1900') as GetDate from tbl_log_detail"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select isnull(cast(max(convert(varchar(10),tran_date,102)) as datetime),'01/01/1900') as GetDate from tbl_log_detail"
                        End If
                    Case 26
                        If strMaxMin.ToUpper() = "MIN" Then
                            ' Unlike the other cases, att_punchrecdate is not truncated here, so
                            ' any time of day is kept.
                            SQL = "Select isnull(min(att_punchrecdate),'01/01/1900') as GetDate from Tran_DeviceAttRec"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select isnull(max(att_punchrecdate),'01/01/1900') as GetDate from Tran_DeviceAttRec"
                        End If
                End Select

            ElseIf strDbtype.ToUpper() = "ACCESS" Then
                Select Case intCaller
                    Case 0, 1, 2, 3
                        If strMaxMin.ToUpper() = "MIN" Then
                            ' When no rows exist, iif returns 1900-01-01. Otherwise
                            ' format(...,'short date') returns text, which CDate later parses
                            ' using the current culture.
                            SQL = "Select iif(count(Punch_RawDate)=0,cdate('1900-01-01'),format(min(Punch_RawDate),'short date')) as GetDate from Tran_DeviceAttRec"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select iif(count(Punch_RawDate)=0,cdate('1900-01-01'),format(max(Punch_RawDate),'short date'))   as GetDate from Tran_DeviceAttRec"
                        End If
                    Case 8, 9
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select iif(count(leave_from)=0,cdate('1900-01-01'),format(min(leave_from),'short date'))  as GetDate from emp_leave_entry"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select iif(count(leave_till)=0,cdate('1900-01-01'),format(max(leave_till),'short date'))  as GetDate from emp_leave_entry"
                        End If
                    Case 10
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "select iif(count(month_date)=0,cdate('1900-01-01'),format(min(month_date),'short date')) as GetDate  from emp_shift_schedule"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "select iif(count(month_date)=0,cdate('1900-01-01'),format(max(month_date),'short date')) as GetDate  from emp_shift_schedule"
                        End If
                    Case 24
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select iif(count(join_date)=0,cdate('1900-01-01'),format(min(join_date),'short date')) as GetDate from employees"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select format(date(),'short date') as GetDate"
                        End If
                End Select

            Else
                Select Case intCaller
                    ' This branch also accepts code 6, and for codes 0–3 it reads att_punchrecdate
                    ' rather than Punch_RawDate.
                    Case 0, 1, 2, 3, 6
                        If strMaxMin.ToUpper() = "MIN" Then
                            ' Trunc keeps only day, month and year and drops the time of day.
                            SQL = "Select nvl(trunc(min(att_punchrecdate)),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from Tran_DeviceAttRec"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select nvl(trunc(Max(att_punchrecdate)),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from Tran_DeviceAttRec"
                        End If
                    Case 8, 9
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select  nvl(trunc(min(leave_from)),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from emp_leave_entry"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select  nvl(trunc(max(leave_till)),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from emp_leave_entry"
                        End If
                    Case 10
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select  nvl(trunc(min(month_date)),to_date('01-01-1900','dd-mm-yyyy'))  as GetDate from emp_shift_schedule"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            SQL = "Select nvl(trunc(max(month_date)),to_date('01-01-1900','dd-mm-yyyy'))  as GetDate from emp_shift_schedule"
                        End If
                    Case 24
                        If strMaxMin.ToUpper() = "MIN" Then
                            SQL = "Select nvl(trunc(min(join_date)),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from employees"
                        ElseIf strMaxMin.ToUpper() = "MAX" Then
                            ' dual is Oracle's one-row table, and it lets sysdate be selected
                            ' without a real table.
                            SQL = "Select nvl(trunc(sysdate),to_date('01-01-1900','dd-mm-yyyy')) as GetDate from dual"
                        End If
                End Select
            End If

            ' The table is added as "Date_Info" but read as "Date_info". DataSet table lookup
            ' ignores case when only one table matches, so both names find the same table.
            FillDataSet(dsDateInfo, "Date_Info", strDbtype)
            If dsDateInfo.Tables("Date_info").Rows.Count > 0 Then
                ' IIf evaluates both branches before choosing one. The 1900-01-01 fallback parses
                ' to the same date whichever day/month order the culture uses.
                GetMax_MinDate = CDate(IIf(IsDBNull(dsDateInfo.Tables("Date_info").Rows(0).Item("GetDate")), "01/01/1900", dsDateInfo.Tables("Date_info").Rows(0).Item("GetDate")))
            End If
        Catch ex As Exception
            ' Only the message and inner exception are carried over, so the caught exception's
            ' type and stack trace are not kept.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Function

    ''' <summary>
    ''' The query always runs with the "SQL" type, whatever database GetMax_MinDate callers use.
    ''' </summary>
    Public Function Device_Count() As Integer
        Try
            Dim dsDevice As New DataSet
            SQL = "Select count(Dev_Id) as Dev_Count from Device_info"
            FillDataSet(dsDevice, "Device", "SQL")
            ' count() always returns exactly one row, so Rows(0) exists. Val then CInt turns the
            ' text of the count into an Integer.
            Device_Count = CInt(Val(dsDevice.Tables("Device").Rows(0).Item("Dev_Count").ToString))
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function


#End Region

End Class
