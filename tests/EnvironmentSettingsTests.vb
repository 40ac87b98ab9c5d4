Namespace الماس.Tests
    ''' <summary>A form with the three check boxes that clsEnvironmentSettings reads and writes.</summary>
    Public Class LayoutForm
        Inherits Form
        ''' <summary>
        ''' The three boxes are public fields. chkDefault is never changed in these tests, so it
        ''' stays enabled.
        ''' </summary>
        Public chkSelect As New CheckBox
        Public chkDefault As New CheckBox
        Public chkOption As New CheckBox
    End Class

    Public Class EnvironmentSettingsTests
        <Fact>
        Public Sub WindowLayoutSavedOnExitIsLoadedAtStart()
            ' GetTempFileName creates an empty file, and SaveSettings then writes the layout into
            ' it.
            Dim file = IO.Path.GetTempFileName()
            Dim saved As New LayoutForm With {.Text = "نرم افزار الماس"}
            saved.chkSelect.Enabled = False
            saved.chkOption.Checked = True
            Dim env As New clsEnvironmentSettings
            ' The title, the disabled chkSelect and the checked chkOption are written to the same
            ' file.
            Assert.True(env.SaveSettings(saved, file))

            Dim loaded As New LayoutForm
            Assert.True(env.LoadSettings(loaded, file))
            Assert.Equal("نرم افزار الماس", loaded.Text)
            ' chkSelect is enabled only when the saved value matches chkDefault.Enabled (True here).
            Assert.False(loaded.chkSelect.Enabled)
            Assert.True(loaded.chkOption.Enabled)
            Assert.True(loaded.chkOption.Checked)
        End Sub

        <Fact>
        Public Sub MissingOrShortSettingsFile()
            Dim env As New clsEnvironmentSettings
            ' A path inside a folder that does not exist makes LoadSettings return False instead
            ' of throwing.
            Assert.False(env.LoadSettings(New LayoutForm, IO.Path.Combine(IO.Path.GetTempPath(), "no-such-dir", "Settings.xml")))
            Dim file = IO.Path.GetTempFileName()
            IO.File.WriteAllText(file, "only a title" & vbCrLf)
            ' A file that holds only the title line fails at the next read with a plain Exception
            ' carrying this message, unlike the missing file above.
            Dim ex = Assert.Throws(Of Exception)(Sub() env.LoadSettings(New LayoutForm, file))
            Assert.Equal("Error - Cannot read another line from file ", ex.Message)
        End Sub
    End Class
End Namespace
