Imports DalnozaE_TOOL
Module fun_ComboTSQL

    ''' <summary>
    ''' Lists TBA106 rows whose C08 is not Y as cNo/cText pairs.
    ''' </summary>
    Function fun_ComboWarehouseTSQL()
        Return "Select A01 as cNo,C01 as cText from TBA106 where C08<>'Y' order by 1"
    End Function


End Module
