Imports DalnozaE_TOOL
Module fun_ComboTSQL

    Function fun_ComboWarehouseTSQL()
        Dim strSql As String = "Select A01 as cNo,C01 as cText from TBA106 where C08<>'Y' order by 1"

        Return strSql
    End Function


End Module
