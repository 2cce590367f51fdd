' Both tests write today's log file under the test host's Application.StartupPath, so they share
' one class and run one after the other.
Public Class Log_Write_Tests

    ''' <summary>
    ''' The month and day are appended without zero padding, so month 3 gives "_3_", not "_03_".
    ''' </summary>
    Private ReadOnly LogFilePath As String = Path.Combine(Application.StartupPath, "Log", "Log_" & Now.Year & "_" & Now.Month & "_" & Now.Day & ".txt")

    ''' <summary>
    ''' Builds a regex for one entry block: a header with two non-blank fields, the escaped text
    ''' plus a trailing space, then the END separator, each followed by the platform newline.
    ''' </summary>
    Private Function Entry(ByVal sLine As String) As String
        Dim NL As String = Regex.Escape(Environment.NewLine)
        Return "\r\n Log Entry : \S.* \S.*" & NL & Regex.Escape(sLine & " ") & NL & "\r\n--------------END---------------" & NL
    End Function

    <Fact>
    Public Sub Log_Write_creates_the_daily_file_once_and_appends_each_entry_in_order()
        ' Deleting the file first means the header is written once, at the start.
        File.Delete(LogFilePath)
        Try
            Assert.True(Log_Write("first line"))
            Log_Write("second line")
            ' The ^ and $ anchors require exactly the header and both entries, in call order.
            Assert.Matches("^ Log File Create " & Entry("first line") & Entry("second line") & "$", File.ReadAllText(LogFilePath))
        Finally
            File.Delete(LogFilePath)
        End Try
    End Sub

    <Fact>
    Public Sub Showing_Frm_Main_writes_the_start_entry()
        File.Delete(LogFilePath)
        Try
            Using Form As New Frm_Main
                Form.Show()
                Assert.Equal("HTML PHP Entrypt Code", Form.Text)
            End Using
            ' Show raises Load, so exactly one start entry must follow the header.
            Assert.Matches("^ Log File Create " & Entry("Application Start") & "$", File.ReadAllText(LogFilePath))
        Finally
            File.Delete(LogFilePath)
        End Try
    End Sub

End Class
