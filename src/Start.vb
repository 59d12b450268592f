''' <summary>
''' Does the host ERP's part: reads the settings, opens the database and calls the entry named by
''' the first argument through its own gHelp, showing its message when it returns False.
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
                If Not New frmInvoce().gHelp(DB, DBType, msg, CompUser) Then MsgBox(msg)
            Case "afrmTest"
                If Not New afrmTest().gHelp(DB, msg) Then MsgBox(msg)
            Case "frmInvoceC"
                If Not New frmInvoceC().gHelp(DB, DBType, msg, CompUser, If(args.Length > 1, args(1), "1")) Then MsgBox(msg)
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
                If Not New frmInvoce00().gHelp(DB, DBType, msg, CompUser) Then MsgBox(msg)
        End Select
    End Sub
End Module
