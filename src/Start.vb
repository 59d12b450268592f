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
            Case "afrmTest"
                Call New afrmTest().gHelp(DB, msg)
            Case "frmInvoce00"
                Call New frmInvoce00().gHelp(DB, DBType, msg, CompUser)
        End Select
    End Sub
End Module
