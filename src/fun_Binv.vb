Imports DalnozaE_TOOL
Module fun_Binv

#Region "功能：電子發票"
    ''' <summary>
    ''' Returns True unless an exception is caught, in which case errMessage takes the description
    ''' of the current Err object and the result is False.
    ''' </summary>
    Public Function pub_get_invMessage(ByRef DB As DALNOZASlogic.ClassDB _
                                       , ByRef errMessage As String) As Boolean
        Try


            Return True
        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try
    End Function

    '讀取系統設定參數檔
    Public Sub fun_LoadOption(ByRef DB As DALNOZASlogic.ClassDB)
        Dim strSQL As String
        Dim dtData As New DataTable

        ' Clear drops the rows and Reset drops the columns, so each Fill rebuilds the schema from
        ' its own query.
        dtData.Clear()
        dtData.Reset()

        ' Only the first row is read, so ordering by the first column makes the row with the
        ' lowest key the one that counts.
        strSQL = " select * from TBA001 order by 1"
        DB.objCmd.CommandText = strSQL
        DB.objAdapt.SelectCommand = DB.objCmd
        ' Runs on the shared command and adapter of DB, replacing whatever command text they held
        ' before.
        DB.objAdapt.Fill(dtData)

        If dtData.Rows.Count > 0 Then
            Try
                ' Appending "" turns a DBNull field into a blank string, so an unset column loads
                ' as blank instead of raising an error.
                PuStoreName = dtData.Rows(0)("C01") & ""
                PuStorePhone = dtData.Rows(0)("C02") & ""
                PuStoreMail = dtData.Rows(0)("C03") & ""
                PuStoreZip = dtData.Rows(0)("C04") & ""
                PuStoreAddess = dtData.Rows(0)("C05") & ""
                PuStoreUser = dtData.Rows(0)("C06") & ""
                puStorePrSaDef = dtData.Rows(0)("C07") & ""

                puStoreSaleType = dtData.Rows(0)("C08") & ""
                ' Only an exact upper-case "Y" turns image display on; "y", blank or anything else
                ' turns it off.
                If dtData.Rows(0)("C09") & "" = "Y" Then
                    PubItemImageShow = True
                Else
                    PubItemImageShow = False
                End If

                PuC10 = dtData.Rows(0)("C10") & ""
                PuC11 = dtData.Rows(0)("C11") & ""
                ' A blank or non-numeric C11 gives a rounding of 0, so "2" yields 2 and "x" yields
                ' 0.
                If IsNumeric(PuC11) Then
                    intRound = Convert.ToInt32(PuC11)
                Else
                    intRound = 0    '不小數
                End If

                PuC13 = dtData.Rows(0)("C13") & ""
                ' The check is case-sensitive, so "a" or blank is replaced by "D".
                Select Case PuC13
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "Z"
                    Case Else
                        PuC13 = "D"
                End Select


                PuC14 = dtData.Rows(0)("C14") & ""
                PuC15 = dtData.Rows(0)("C15") & ""
                PuC16 = dtData.Rows(0)("C16") & ""
                PuC17 = dtData.Rows(0)("C17") & ""
                PuC18 = dtData.Rows(0)("C18") & ""
                PuC19 = dtData.Rows(0)("C19") & ""
                PuC20 = dtData.Rows(0)("C20") & ""
                PuC21 = dtData.Rows(0)("C21") & ""
                PuC22 = dtData.Rows(0)("C22") & ""
                PuC23 = dtData.Rows(0)("C23") & ""
                PuC24 = dtData.Rows(0)("C24") & ""
                ' Compared in upper case, so "a" passes and is kept as lower-case "a", while blank
                ' or "C" becomes "B".
                Select Case PuC24.ToUpper
                    Case "A", "B"
                    Case Else
                        PuC24 = "B"
                End Select

                PuC25 = dtData.Rows(0)("C25") & ""
                PuC26 = dtData.Rows(0)("C26") & ""
                PuC27 = dtData.Rows(0)("C27") & ""
                PuC28 = dtData.Rows(0)("C28") & ""
                PuC29 = dtData.Rows(0)("C29") & ""
                PuC30 = dtData.Rows(0)("C30") & ""
                PuC31 = dtData.Rows(0)("C31") & ""
                ' A non-numeric value falls back to 0, so "12" is kept and "abc" becomes 0.
                PuC32 = IIf(IsNumeric(dtData.Rows(0)("C32") & ""), dtData.Rows(0)("C32") & "", 0)
                PuC33 = IIf(IsNumeric(dtData.Rows(0)("C33") & ""), dtData.Rows(0)("C33") & "", 0)

                PuC34 = dtData.Rows(0)("C34") & ""
                PuC35 = dtData.Rows(0)("C35") & ""
                PuC36 = dtData.Rows(0)("C36") & ""
                PuC37 = dtData.Rows(0)("C37") & ""
                PuC38 = dtData.Rows(0)("C38") & ""
                PuC39 = dtData.Rows(0)("C39") & ""
                ' Any value other than Y or N in either case, blank included, becomes "Y".
                Select Case PuC39.ToUpper
                    Case "Y", "N"
                    Case Else
                        PuC39 = "Y"
                End Select

                PuC40 = dtData.Rows(0)("C40") & ""
                PuC41 = dtData.Rows(0)("C41") & ""
                PuC42 = dtData.Rows(0)("C42") & ""
                PuC43 = dtData.Rows(0)("C43") & ""
                PuC44 = dtData.Rows(0)("C44") & ""
                PuC45 = dtData.Rows(0)("C45") & ""
                PuC52 = dtData.Rows(0)("C52") & ""
                PuC101 = dtData.Rows(0)("C101") & ""
                PuC105 = dtData.Rows(0)("C105") & ""
                PuC109 = dtData.Rows(0)("C109") & ""
                PuC110 = dtData.Rows(0)("C110") & ""
                PuC113 = dtData.Rows(0)("C113") & ""
                PuC122 = dtData.Rows(0)("C122") & ""
                PuC123 = dtData.Rows(0)("C123") & ""
                PuC137 = dtData.Rows(0)("C137") & ""
                PuC138 = dtData.Rows(0)("C138") & ""
                PuC140 = dtData.Rows(0)("C140") & ""
                PuC703 = dtData.Rows(0)("C703") & ""
                PuC704 = dtData.Rows(0)("C704") & ""
                PuC708 = dtData.Rows(0)("C708") & ""
                PuC730 = dtData.Rows(0)("C730") & ""
                PuC732 = dtData.Rows(0)("C732") & ""
                '廠腳密碼
                PuC748 = CINT_X(dtData.Rows(0)("C748") & "")

                ' Reset is needed here because TBA001M has different columns; without it Fill
                ' would add to the TBA001 schema already in the table.
                dtData.Clear()
                dtData.Reset()

                strSQL = " select * from TBA001M "
                DB.objCmd.CommandText = strSQL
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(dtData)

                ' When TBA001M is empty, PuC771 keeps whatever value it held before this call.
                If dtData.Rows.Count > 0 Then
                    PuC771 = dtData.Rows(0)("C771") & ""
                End If

                dtData.Clear()
                dtData.Reset()

            Catch ex As Exception
                ' A failure such as a column missing from the table leaves every field assigned
                ' before it already loaded. Outside the PubCodeFlag mode, the error is raised
                ' again as number 1; in that mode only a message is shown and loading stops there.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                Else
                    MsgBox_fw("注意!!因版本差異，系統設定有缺欄位，公司測試版訊息。")
                End If
            End Try
        Else
            Try
                ' With no settings row nothing is read, and the current values of the globals get
                ' the same defaults as above. intRound is not recomputed on this path.
                If Not IsNumeric(PuC11) Then PuC11 = "0"
                Select Case PuC13
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "Z"
                    Case Else
                        PuC13 = "D"
                End Select
                Select Case PuC24.ToUpper
                    Case "A", "B"
                    Case Else
                        PuC24 = "B"
                End Select
                PuC32 = IIf(IsNumeric(PuC32 & ""), PuC32 & "", "0")
                PuC33 = IIf(IsNumeric(PuC33 & ""), PuC33 & "", "0")
                Select Case PuC39.ToUpper
                    Case "Y", "N"
                    Case Else
                        PuC39 = "Y"
                End Select

            Catch ex As Exception
                ' Errors on this path are raised again only when PubCodeFlag is False; otherwise
                ' they pass without notice.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                End If
            End Try

        End If

        dtData.Clear()
        dtData.Reset()

    End Sub
    ''' <summary>電子發票參數設定資料</summary>
    ''' <param name="byWHID">庫號</param>
    ''' <param name="ref電子發票_Url">電子發票URL</param>
    ''' <param name="ref電子發票帳號">電子發票帳號</param>
    ''' <param name="ref電子發票密碼">電子發票密碼</param>
    ''' <param name="errMessage"></param>
    ''' <returns></returns>
    ''' <remarks>2015/12/05</remarks>
    Public Function fun_電子發票參數設定(ByVal byWHID As String _
                                     , ByRef ref電子發票_Url As String _
                                     , ByRef ref電子發票帳號 As String _
                                     , ByRef ref電子發票密碼 As String _
                                     , ByRef errMessage As String) As Boolean
        Dim strSql As String
        Dim dtData As New DataTable

        ' C111 of the given warehouse selects which endpoint is used.
        strSql = String.Format("select C111 from TBA001WH where A01={0}", byWHID)
        Const strUrlTest As String = "http://einvtest.invoice.example"
        Const strUrlMB2E As String = "http://einvtest.invoice.example"
        Const strUrlE As String = "http://einv.invoice.example"
        Dim strUrl As String, str電子發票帳號 = ""
        Dim str電子發票密碼 = ""
        ' Every branch of the Select Case below replaces this starting value.
        strUrl = strUrlTest
        Try
            dtData = AdoConn1.GetDataTable(AdoConn1, strSql, strSql)
            ' "E" and "F" each pick a different endpoint and any other code leaves no URL. A
            ' missing warehouse row makes Rows(0) throw, so the function returns False.
            Select Case dtData.Rows(0)("C111") & ""
                Case "E"
                    strUrl = strUrlMB2E
                Case "F"
                    strUrl = strUrlE
                Case Else
                    strUrl = ""
            End Select

            dtData.Clear()
            dtData.Reset()
            ' The account and password come from TBA001WHM for the same warehouse, in a second
            ' lookup.
            strSql = String.Format("select C283,C284 from TBA001WHM where A01={0}", byWHID)
            dtData = AdoConn1.GetDataTable(AdoConn1, strSql, strSql)
            str電子發票帳號 = Trim(dtData.Rows(0)("C283"))
            str電子發票密碼 = Trim(dtData.Rows(0)("C284"))

            ' The ByRef outputs are written only after both lookups succeed, so on failure they
            ' keep the caller's values and only errMessage changes.
            ref電子發票_Url = strUrl
            ref電子發票帳號 = str電子發票帳號
            ref電子發票密碼 = str電子發票密碼

        Catch ex As Exception
            errMessage = Err.Description
            Return False
        End Try

        ' The table is disposed only on the success path; the Catch returns before reaching it.
        dtData.Clear()
        dtData.Dispose()

        Return True
    End Function
#End Region

End Module
