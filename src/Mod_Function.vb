' Appends timestamped entries to a per-day text file in a Log folder beside the executable. If the
' file is new, the folder and file are created and a header is written before the entry. The
' remaining private procedures each report any exception's message in a message box.
Imports System.IO
Imports System.IO.File
Module Mod_Function

    Public Function Log_Write(Optional ByVal sLine As String = "") As Boolean

        Try
            ' Date parts are not zero-padded, so month 3 and day 5 give a name ending "_3_5.txt",
            ' and each calendar day gets its own file.
            Dim LogFilePath As String = Application.StartupPath & "\Log\Log_" & Now.Year & "_" & Now.Month & "_" & Now.Day & ".txt"

            If System.IO.File.Exists(LogFilePath) = False Then
                If System.IO.Directory.Exists(Application.StartupPath & "\Log") = False Then
                    ' The folder must exist before the FileStream opens, or creating the file
                    ' throws.
                    System.IO.Directory.CreateDirectory(Application.StartupPath & "\Log")
                End If
                ' CreateNew throws if the file appears between the existence check and this line,
                ' which lands in the Catch below.
                Dim fs As FileStream = New FileStream(LogFilePath, FileMode.CreateNew)
                Dim sW As New StreamWriter(fs)
                sW.Write(" Log File Create ")
                sW.Close()
                fs.Close()
            End If

            ' Create a file to write to.
            Using sw1 As StreamWriter = File.AppendText(LogFilePath)
                ' Each entry starts on a new line and holds the long time, the long date, the text
                ' and an END separator.
                sw1.Write(vbNewLine & " Log Entry : ")

                ' Write a line to the file.
                sw1.WriteLine("{0} {1}", DateTime.Now.ToLongTimeString, DateTime.Now.ToLongDateString)
                sw1.WriteLine("{0} ", sLine)

                ' Write a line of text to the file.
                sw1.WriteLine(vbNewLine & "--------------END---------------")

                ' Update the underlying file.
                sw1.Flush()

                ' Close the stream.
                sw1.Close()

            End Using

            ' True is set only after the entry is written; any exception leaves the default False.
            Log_Write = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub Transfer_Old_File_Source_To_Destination()

        Try


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Refesh_Lv4_Get_File_Name()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Replace_Crypted_File_Name_In_File_Contant()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Rename_Crypted_File_Name()
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
