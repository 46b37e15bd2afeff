Partial Module ModGeneral

    ''' <summary>
    ''' Fills a chart from a query that returns one row per slice or bar, with the label in objName
    ''' and the count in ObjCnt; each column is labelled "objName : count", for example
    ''' "Present : 12". chartType 14 draws a pie, 0 bars. A query that fails or returns no rows
    ''' leaves the chart as it was. Every call runs the query again, refresh or not.
    ''' </summary>
    Public Sub LoadChartAtt(ByVal chrtAttandance As AxMSChart20Lib.AxMSChart, ByVal strConString As String, ByVal strSql As String, ByVal blnRefresh As Boolean, ByVal strDbtype As String, ByVal chartType As MSChart20Lib.VtChChartType)
        Try
            Dim dsChart As DataSet = GetdataSet(strSql, strConString, strDbtype)
            If dsChart Is Nothing OrElse dsChart.Tables.Count = 0 OrElse dsChart.Tables(0).Rows.Count = 0 Then Exit Sub
            Dim Dt As DataTable = dsChart.Tables(0)

            chrtAttandance.ColumnCount = CShort(Dt.Rows.Count)
            chrtAttandance.chartType = chartType
            chrtAttandance.Legend.TextLayout.Orientation = MSChart20Lib.VtOrientation.VtOrientationHorizontal
            chrtAttandance.Legend.Location.LocationType = MSChart20Lib.VtChLocationType.VtChLocationTypeRight
            chrtAttandance.Legend.TextLayout.WordWrap = True

            For i As Integer = 0 To Dt.Rows.Count - 1
                Dim pData As Double = CDbl(Dt.Rows(i)("ObjCnt").ToString)
                ' Chart columns are numbered from 1.
                chrtAttandance.Column = CShort(i + 1)
                chrtAttandance.ColumnLabel = Dt.Rows(i)("objName").ToString & " : " & pData.ToString
                chrtAttandance.Data = pData.ToString
            Next
            chrtAttandance.Refresh()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Module
