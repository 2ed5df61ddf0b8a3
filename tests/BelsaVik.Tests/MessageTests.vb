''' <summary>A form's getMessage takes its text from the Dictionary files, in the chosen language.</summary>
Public Class MessageTests
    Private Class SampleForm
        Inherits _inheritForm
    End Class

    <Fact>
    Public Sub GetMessagePicksTheDictionaryTextForTheCulture()
        Dim folder As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Dictionary")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "tests.xml"),
            "<BelsaVik.Tests><MessageTests_x002B_SampleForm><key>บันทึก {0} รายการ</key><th>บันทึกแล้ว {0} รายการ</th><en>{0} record(s) saved</en></MessageTests_x002B_SampleForm></BelsaVik.Tests>")
        MessageLanguage.setLanguageDict()
        Dim culture As String = LocalSettings.Default.SysCulture
        Try
            Using f As New SampleForm
                LocalSettings.Default.SysCulture = "en"
                Assert.Equal("3 record(s) saved", f.getMessage("บันทึก {0} รายการ", 3))
                LocalSettings.Default.SysCulture = "th"
                Assert.Equal("บันทึกแล้ว 3 รายการ", f.getMessage("บันทึก {0} รายการ", 3))
                Assert.Equal("ไม่มี 3", f.getMessage("ไม่มี {0}", 3))
            End Using
        Finally
            LocalSettings.Default.SysCulture = culture
        End Try
    End Sub
End Class
