Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit

Public Class SettingsTests

    ''' <summary>
    ''' A new name for each test instance, so tests that share the settings file or isolated storage
    ''' never read each other's keys.
    ''' </summary>
    Private ReadOnly section As String = "S" & Guid.NewGuid().ToString("N")

    ''' <summary>
    ''' create runs twice, and the second instance can only know what SaveSettingsFile wrote.
    ''' </summary>
    Private Sub SavedValuesAreReadBackByANewInstance(create As Func(Of XMLSettings))
        Dim settings As XMLSettings = create()
        settings.SaveSettingStr(section, "Name", "Scott")
        settings.SaveSettingInt(section, "Count", 42)
        settings.SaveSettingBool(section, "Enabled", True)
        ' Saving an existing key replaces its value in place: GetSettingAll below still lists Name
        ' first, with no duplicate entry.
        settings.SaveSettingStr(section, "Name", "Tiger")
        settings.SaveSettingsFile()

        Dim reread As XMLSettings = create()
        Assert.Equal("Tiger", reread.GetSettingStr(section, "Name", ""))
        Assert.Equal(42, reread.GetSettingInt(section, "Count", 0))
        Assert.True(reread.GetSettingBool(section, "Enabled", False))
        Assert.Contains(section, reread.GetSectionNames())
        Dim all As String(,) = reread.GetSettingAll(section)
        ' GetSettingAll gives an n×2 array of key and value. Cast flattens it row by row, so 3
        ' keys become 6 strings: key, value, key, value. The Integer and Boolean are stored as
        ' "42" and "True".
        Assert.Equal({"Name", "Tiger", "Count", "42", "Enabled", "True"}, all.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub XMLSettingsKeepsSettingsInItsFile()
        SavedValuesAreReadBackByANewInstance(Function() New XMLSettings())
    End Sub

    <Fact>
    Public Sub IsoSettingsKeepsSettingsInIsolatedStorage()
        SavedValuesAreReadBackByANewInstance(Function() New IsoSettings())
    End Sub

    <Fact>
    Public Sub IsoSettingsSaveReplacesAMalformedFile()
        Dim settings As New IsoSettings()
        ' The private method is called through reflection to write bytes straight into the
        ' isolated storage file. The truncated XML leaves that file malformed.
        Dim create As MethodInfo = GetType(IsoSettings).GetMethod("_CreateIsoFileStream", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using stream As Stream = CType(create.Invoke(settings, {settings.XMLFileName}), Stream)
            Dim truncated As Byte() = Encoding.ASCII.GetBytes("<ApplicationSettings><Section Name=")
            stream.Write(truncated, 0, truncated.Length)
        End Using

        ' Loading the malformed file must not throw, and the save must replace it, since a third
        ' instance reads the value back.
        Dim repaired As New IsoSettings()
        repaired.SaveSettingStr(section, "Name", "Scott")
        repaired.SaveSettingsFile()

        Assert.Equal("Scott", New IsoSettings().GetSettingStr(section, "Name", ""))
    End Sub

    <Fact>
    Public Sub ReadsFallBackAsDocumented()
        Dim settings As New XMLSettings()
        settings.SaveSettingStr(section, "Text", "abc")
        settings.SaveSettingBool(section, "Flag", "maybe")

        Assert.Equal("default", settings.GetSettingStr(section, "Missing", "default"))
        Assert.Equal(7, settings.GetSettingInt(section, "Missing", 7))
        Assert.True(settings.GetSettingBool(section, "Missing", True))
        ' A stored value that does not parse gives 0 or False, not the caller's default. The
        ' default covers only keys that are missing.
        Assert.Equal(0, settings.GetSettingInt(section, "Text", 7))
        Assert.False(settings.GetSettingBool(section, "Text", True))
        Assert.True(settings.GetSettingBool(section, "Flag", True))
    End Sub

    <Fact>
    Public Sub DeleteKeyWithAnEmptyNameRemovesTheSection()
        Dim settings As New XMLSettings()
        settings.SaveSettingStr(section, "A", "1")
        settings.SaveSettingStr(section, "B", "2")
        settings.DeleteKey(section, "A")
        Assert.Equal({"B", "2"}, settings.GetSettingAll(section).Cast(Of String)())

        ' An empty key name removes the whole section. GetSettingAll then returns Nothing rather
        ' than an empty array.
        settings.DeleteKey(section, "")
        Assert.DoesNotContain(section, settings.GetSectionNames())
        Assert.Null(settings.GetSettingAll(section))
    End Sub

    <Fact>
    Public Sub SaveWritesOnlyChangesAndLoadDropsUnsavedEdits()
        Dim settings As New XMLSettings()
        settings.SaveSettingStr(section, "Key", "saved")
        settings.SaveSettingsFile()
        File.Delete(settings.XMLFileName)
        ' Nothing has changed since the last save, so this save must not write, and the deleted
        ' file stays gone.
        settings.SaveSettingsFile()
        Assert.False(File.Exists(settings.XMLFileName))

        settings.SaveSettingStr(section, "Key", "saved")
        settings.SaveSettingsFile()
        settings.SaveSettingStr(section, "Key", "unsaved")
        ' Rereading the file drops the edit that was never saved.
        settings.LoadSettingsFile()
        Assert.Equal("saved", settings.GetSettingStr(section, "Key", ""))
    End Sub

End Class
