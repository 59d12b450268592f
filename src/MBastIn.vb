' Provides localized resource strings and the application icon, and moves image files between disk
' and two SQL Server tables. fun_fileUp streams a local file in chunks into a staging row of
' ImageTableCache, then swaps that row into ImageTable. fun_fileDown reads the ImageTable column
' back in chunks to a temporary file before replacing the copy in the Image folder. fun_ImageZip
' scales and re-encodes a picture whose file is larger than PubImageSize, and fun_ImgCh tells
' whether two files hold the same bytes. All database calls share the command on AdoConn1, setting
' CommandText before each execute, and most failures reach the caller as error number 1.
Imports System
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports BRASANOR.Fun_Days
Module MBastIn


    ''' <summary>
    ''' Returns the icon stored in the project resources as EZ164.
    ''' </summary>
    Public Function AppFromIcon() As Icon
        AppFromIcon = My.Resources.EZ164
    End Function

    ''' <summary>
    ''' Looks up the resource key "a" plus the given number; ResourceManager.GetString returns
    ''' Nothing when no such key exists.
    ''' </summary>
    Public Function LanguageText(ByVal rLanguageNo As String) As String
        Return My.Resources.ResourceManager.GetString("a" & rLanguageNo)
    End Function

    ''' <summary>
    ''' Same lookup with the prefix "x", so "12" reads key "x12".
    ''' </summary>
    Public Function LanguageTextX(ByVal rLanguageNo As String) As String
        Return My.Resources.ResourceManager.GetString("x" & rLanguageNo)
    End Function

    ''' <summary>
    ''' Uses the argument as the resource key unchanged, with no prefix.
    ''' </summary>
    Public Function LangTBHand(ByVal rLanguageNo As String) As String
        Return My.Resources.ResourceManager.GetString(rLanguageNo)
    End Function

    ''' <summary>
    ''' Returns True when both files have identical contents, comparing their Base64 text. A missing
    ''' file counts as empty text, so two missing files, or one missing and one zero-length file,
    ''' also return True.
    ''' </summary>
    Public Function fun_ImgCh(ByVal byNameDiff As String, ByVal byNameNew As String) As Boolean
        Dim tDiffA As String = ""
        Dim tNewA As String = ""
        fun_ImgCh = False
        Try
            If My.Computer.FileSystem.FileExists(byNameDiff) Then
                Dim tfile As New IO.FileInfo(byNameDiff)
                tfile.Attributes = IO.FileAttributes.Normal

                Dim tbyte() As Byte = My.Computer.FileSystem.ReadAllBytes(byNameDiff)
                tDiffA = Convert.ToBase64String(tbyte)
            End If
            If My.Computer.FileSystem.FileExists(byNameNew) Then
                Dim tfile As New IO.FileInfo(byNameNew)
                tfile.Attributes = IO.FileAttributes.Normal

                Dim tbyte() As Byte = My.Computer.FileSystem.ReadAllBytes(byNameNew)
                tNewA = Convert.ToBase64String(tbyte)
            End If

            If tDiffA = tNewA Then
                fun_ImgCh = True
            Else
                fun_ImgCh = False
            End If
        Catch ex As Exception
            ' Any failure is raised again as error number 1.
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Function

    ''' <summary>
    ''' Uploads the file named by byfilelistName into column C04 of the row keyed by byType (A01)
    ''' and byfileName (A02). It returns quietly if that file does not exist.
    ''' </summary>
    Public Sub fun_fileUp(ByVal byType As String, ByVal byfileName As String, ByVal byfilelistName As String, ByVal byfilelistCopyName As String)
        Dim tfilelistCopyName = byfilelistName
        Dim SQLStr As String
        Dim pubSql As String = ""

        Dim strImageCol As String = "C04"
        Dim tTableName As String = "ImageTableCache"


        Dim BufferSize As Integer = 65536  'Read in n bytes at a time
        Dim haveData As Boolean = True
        Dim buffer() As Byte
        Dim stream As System.IO.FileStream = Nothing
        Try
            If Not My.Computer.FileSystem.FileExists(tfilelistCopyName) Then
                Exit Sub
            End If
            stream = New System.IO.FileStream(tfilelistCopyName, System.IO.FileMode.Open)

            ' The key filter is built once and reused by the delete, the insert and the chunked
            ' UPDATETEXT below.
            pubSql = " A01={0} and A02={1} "
            pubSql = String.Format(pubSql, SqlInsert(byType, False), SqlInsert(byfileName, False))

            ' Any earlier staging row for this key is removed first, so after the insert TEXTPTR
            ' finds a single row.
            SQLStr = " Delete {0} WHERE " & pubSql
            SQLStr = String.Format(SQLStr, tTableName)
            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteScalar()
            SQLStr = " Insert {0} (A01,A02,C01,C02,C03,C04) Values("
            SQLStr &= SqlInsert(byType, False) & ","
            SQLStr &= SqlInsert(byfileName, False) & ","
            ' C04 starts as 0x, an empty but non-null value, so TEXTPTR returns a usable pointer.
            ' C01 and C02 take the server time, and C03 takes PubMS_SysKEY.
            SQLStr += "getdate(),getdate(),{1},0x)"
            SQLStr = String.Format(SQLStr, tTableName, SqlInsert(PubMS_SysKEY, False))

            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteNonQuery()

            ' {0} is the insert offset and {1} the hex data. A delete length of 0 makes each
            ' UPDATETEXT insert bytes rather than overwrite them.
            Dim SQLUp As String = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & strImageCol & ") FROM " &
                                tTableName & " WHERE " & pubSql &
                                " UPDATETEXT " & tTableName & "." & strImageCol & " @ptrval {0} 0 {1}"


            ' New Byte(BufferSize) declares an upper bound, so the buffer holds 65537 bytes and
            ' each read takes up to that many.
            buffer = New Byte(BufferSize) {}
            Dim actualBytesRead As Integer = stream.Read(buffer, 0, buffer.Length)

            Dim currentLocation As Integer = 0

            ' Each pass appends at the running offset. For a 150000-byte file the chunks go to
            ' offsets 0, 65537 and 131074, with sizes 65537, 65537 and 18926, and the next read
            ' returns 0.
            Do While actualBytesRead > 0
                AdoConn1.objCmd.CommandText = String.Format(SQLUp, currentLocation, ByteArrayToHexString(buffer, actualBytesRead))
                AdoConn1.objCmd.ExecuteNonQuery()

                currentLocation = currentLocation + actualBytesRead
                actualBytesRead = stream.Read(buffer, 0, buffer.Length)
            Loop
            stream.Close()


            ' C02 is stamped again once every chunk is written.
            SQLStr = " Update ImageTableCache set C02=getdate() "
            SQLStr &= " where A01=" & SqlInsert(byType, False)
            SQLStr &= " and A02=" & SqlInsert(byfileName, False)
            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteNonQuery()


            ' ImageTable is changed only after all chunks reached the staging row, so a failed
            ' upload leaves the previous ImageTable row in place. The select * copy relies on both
            ' tables having the same columns in the same order.
            SQLStr = " Delete ImageTable  "
            SQLStr &= " where A01=" & SqlInsert(byType, False)
            SQLStr &= " and A02=" & SqlInsert(byfileName, False)
            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteNonQuery()

            SQLStr = " insert ImageTable"
            SQLStr += " select * from ImageTableCache "
            SQLStr &= " where A01=" & SqlInsert(byType, False)
            SQLStr &= " and A02=" & SqlInsert(byfileName, False)
            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteNonQuery()

            SQLStr = " Delete ImageTableCache  "
            SQLStr &= " where A01=" & SqlInsert(byType, False)
            SQLStr &= " and A02=" & SqlInsert(byfileName, False)
            AdoConn1.objCmd.CommandText = SQLStr
            AdoConn1.objCmd.ExecuteNonQuery()


        Catch ex As Exception
            ' The file is released before the error is raised again.
            If stream IsNot Nothing Then stream.Close()
            Err.Description = Err.Description
            Err.Raise(1)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads C04 of the ImageTable row keyed by byType and byfileName into the Image folder
    ''' under the startup path, and returns True on success.
    ''' </summary>
    Public Function fun_fileDown(ByVal byType As String, ByVal byfileName As String) As Boolean
        fun_fileDown = False
        Dim pubSql As String

        Dim strImageCol As String = "C04"
        Dim tTableName As String = "ImageTable"

        Dim SQLText As String
        Dim SQLUp As String
        Dim BufferSize As Integer = 131072 'Write n bytes at a time
        Dim stream As System.IO.FileStream = Nothing
        Try

            ' Data first goes to a copy whose name ends in "Down", so the existing local file is
            ' replaced only after the whole column has been read.
            Dim tFileCopy = Application.StartupPath & "\Image\" & Trim(byfileName) & "Down"
            Dim tFile = Application.StartupPath & "\Image\" & Trim(byfileName)

            ' A leftover copy from an earlier run is deleted so FileMode.Create starts from an
            ' empty file.
            If My.Computer.FileSystem.FileExists(tFileCopy) Then
                Dim tfileInfo As New IO.FileInfo(tFileCopy)
                tfileInfo.Attributes = IO.FileAttributes.Normal
                My.Computer.FileSystem.DeleteFile(tFileCopy)
            End If

            pubSql = " A01={0} and A02={1}"
            pubSql = String.Format(pubSql, SqlInsert(byType, False), SqlInsert(byfileName, False))

            SQLText = "SELECT DATALENGTH(" & strImageCol & ") FROM " & tTableName & " WHERE " & pubSql
            AdoConn1.objCmd.CommandText = SQLText
            Dim oBytes = AdoConn1.objCmd.ExecuteScalar

            ' ExecuteScalar gives Nothing when no row matches and DBNull when C04 is null. Both go
            ' to the Else branch, whose raised error the Catch raises again.
            If Not (oBytes Is Nothing OrElse IsDBNull(oBytes)) Then
                Dim TotalBytes = CInt(oBytes)

                SQLUp = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & strImageCol & ") FROM " & tTableName & " WHERE " & pubSql _
                & " READTEXT " & tTableName & "." & strImageCol & " @ptrval {0} {1}"

                Dim currentLocation As Integer = 0
                stream = New System.IO.FileStream(tFileCopy, System.IO.FileMode.Create)


                Do While currentLocation < TotalBytes
                    ' Each READTEXT asks for at most 131072 bytes. For 300000 bytes the reads are
                    ' 131072, 131072 and 37856, at offsets 0, 131072 and 262144.
                    Dim ReadSize As Integer = IIf(TotalBytes - currentLocation >= BufferSize, BufferSize, TotalBytes - currentLocation)
                    AdoConn1.objCmd.CommandText = String.Format(SQLUp, currentLocation, ReadSize)
                    Dim Chunk() As Byte = DirectCast(AdoConn1.objCmd.ExecuteScalar, Byte())
                    stream.Write(Chunk, 0, Chunk.Length)

                    currentLocation += ReadSize
                Loop
                stream.Close()

                ' Clearing the attributes lets the overwriting CopyFile replace a target that was
                ' marked read-only.
                If My.Computer.FileSystem.FileExists(tFile) Then
                    Dim tfileInfo As New IO.FileInfo(tFile)
                    tfileInfo.Attributes = IO.FileAttributes.Normal
                End If

                My.Computer.FileSystem.CopyFile(tFileCopy, tFile, True)
                My.Computer.FileSystem.DeleteFile(tFileCopy)
            Else
                Err.Description = "無圖片可供讀取。"
                Err.Raise(1)
            End If

            fun_fileDown = True
        Catch ex As Exception
            fun_fileDown = False
            If stream IsNot Nothing Then stream.Close()
            Err.Description = Err.Description
            Err.Raise(1)
        End Try
    End Function

    ''' <summary>
    ''' Writes byfineName to byfineNewName. The file is copied unchanged when its size is at most
    ''' PubImageSize; otherwise it is scaled and re-encoded. A missing source writes nothing and
    ''' returns True. With leShow False, failures return False instead of raising.
    ''' </summary>
    Public Function fun_ImageZip(ByVal byfineName As String, ByVal byfineNewName As String, Optional leShow As Boolean = True) As Boolean
        Dim tDiffA As String = ""
        Dim tNewA As String = ""
        fun_ImageZip = False
        Try
            If My.Computer.FileSystem.FileExists(byfineName) Then
                Dim tfile As New IO.FileInfo(byfineName)
                tfile.Attributes = IO.FileAttributes.Normal

                Dim tbyte() As Byte = My.Computer.FileSystem.ReadAllBytes(byfineName)

                If PubImageSize >= tbyte.Length Then
                    My.Computer.FileSystem.CopyFile(byfineName, byfineNewName, True)
                Else
                    Dim imageOrg As Image = New System.Drawing.Bitmap(byfineName)
                    ' Each image that is replaced by a smaller one is disposed, the source file's
                    ' bitmap first, so the file is not held open.
                    Dim imageOld As Image
                    Dim percent As Double '顯示照片比率
                    ' Width is capped first, then height, both keeping the aspect ratio. For
                    ' example, 800×1000 becomes 560×700 and then 360×450, while 1120×900 becomes
                    ' 560×450 in one step.
                    If imageOrg.Width > 560 Then
                        percent = (560 / imageOrg.Width)
                        imageOld = imageOrg
                        imageOrg = imageOrg.GetThumbnailImage(560, Convert.ToInt32(imageOrg.Height * percent), Nothing, Nothing)
                        imageOld.Dispose()
                    End If
                    If imageOrg.Height > 450 Then
                        percent = (450 / imageOrg.Height)
                        imageOld = imageOrg
                        imageOrg = imageOrg.GetThumbnailImage(Convert.ToInt32(imageOrg.Width * percent), 450, Nothing, Nothing)
                        imageOld.Dispose()
                    End If

                    ' The encoder is chosen by position, index 1 in the list of installed
                    ' encoders. Quality 70 is the only parameter passed to it.
                    Dim myEncoderInfo As System.Drawing.Imaging.ImageCodecInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()(1)
                    ' Create an Encoder object based on the GUID   for the Quality parameter category.
                    Dim myEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality

                    ' Create an EncoderParameters object.
                    ' An EncoderParameters object has an array of EncoderParameter objects.
                    ' In this case, there is only one EncoderParameter object in the array.
                    Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters = New System.Drawing.Imaging.EncoderParameters()

                    Dim myEncoderParameter As System.Drawing.Imaging.EncoderParameter
                    Dim myQual As Long = 70
                    myEncoderParameter = New System.Drawing.Imaging.EncoderParameter(myEncoder, myQual)
                    myEncoderParameters.Param(0) = myEncoderParameter
                    imageOrg.Save(byfineNewName, myEncoderInfo, myEncoderParameters)

                    ' The saved file is measured again. If it is still over PubImageSize, the
                    ' image is disposed and an error is raised, and the written output file stays
                    ' on disk.
                    Dim TBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(byfineNewName)
                    If PubImageSize < TBytes.Length Then
                        imageOrg.Dispose()
                        Err.Description = "圖片壓縮後，圖片大小依然超過 100 KB，請縮小來源檔大小。"
                        Err.Raise(1)
                    End If


                    imageOrg.Dispose()
                End If
            End If
            fun_ImageZip = True
        Catch ex As Exception
            fun_ImageZip = False
            If leShow Then
                Err.Description = Err.Description
                Err.Raise(1)
            End If
        End Try
    End Function

End Module
