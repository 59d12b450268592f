''' <summary>
''' Does the host ERP's part: reads the settings, opens the database and calls the entry named by
''' the first argument through its own gHelp.
''' </summary>
Module Start
    Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim msg As String = ""
        Dim DB As New ClassDB(My.Settings.ConnectionString)
        If Not DB.Open(msg) Then
            MsgBox(msg)
            Exit Sub
        End If
        Dim DBType As String = My.Settings.DBType
        Dim CompUser As String = My.Settings.CompUser
        PubLoginID = My.Settings.LoginID
        EINV_PATH = My.Settings.EINV_PATH
        Select Case If(args.Length > 0, args(0), "frmInvoce")
            Case "frmInvoce"
                Call New frmInvoce().gHelp(DB, DBType, msg, CompUser)
            Case "afrmTest"
                Call New afrmTest().gHelp(DB, msg)
            Case "frmInvoceC"
                Call New frmInvoceC().gHelp(DB, DBType, msg, CompUser, If(args.Length > 1, args(1), "1"))
            Case "GetHelp"
                AdoConn1 = DB
                MsgBox(ShowHelp.GetHelp(args(1), args(2), If(args.Length > 3, args(3), "")))
            Case "sHelpSEL"
                AdoConn1 = DB
                Dim aRet() As String = Nothing
                Dim picked As Boolean = New sHelpSEL().gHelp(args(1), "Start", aRet)
                MsgBox(picked & " " & String.Join("|_|", If(aRet, New String() {})))
            Case "SelectDate"
                MsgBox(ShowHelp.SelectDate(If(args.Length > 1, args(1), "")))
            Case "frmInvoce00"
                Call New frmInvoce00().gHelp(DB, DBType, msg, CompUser)
        End Select
    End Sub
End Module
