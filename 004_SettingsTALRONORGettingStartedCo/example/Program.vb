Imports Settings.TALRONORGettingStarted.Configuration.Settings

' Saves a string, an integer and a boolean, lists what is stored and deletes a key, through
' XMLSettings (a file beside this program), or through IsoSettings when started with "iso".
Module Program

    Sub Main(args As String())
        Dim settings As XMLSettings = If(args.Length > 0 AndAlso args(0) = "iso", New IsoSettings(), New XMLSettings())
        Console.WriteLine("{0}: {1}", settings.GetType().Name, settings.XMLFileName)
        Console.WriteLine("Saved by the last run: LastRun={0}, Runs={1}, Enabled={2}",
                          settings.GetSettingStr("Example", "LastRun", "(none)"),
                          settings.GetSettingInt("Example", "Runs", 0),
                          settings.GetSettingBool("Example", "Enabled", False))

        settings.SaveSettingStr("Example", "LastRun", DateTime.Now.ToString("s"))
        settings.SaveSettingInt("Example", "Runs", settings.GetSettingInt("Example", "Runs", 0) + 1)
        settings.SaveSettingBool("Example", "Enabled", True)
        settings.SaveSettingStr("Scratch", "Note", "deleted below")
        settings.DeleteKey("Scratch", "Note")
        settings.SaveSettingsFile()

        For Each section As String In settings.GetSectionNames()
            Console.WriteLine("[{0}]", section)
            Dim keys As String(,) = settings.GetSettingAll(section)
            For i As Integer = 0 To keys.GetUpperBound(0)
                Console.WriteLine("  {0} = {1}", keys(i, 0), keys(i, 1))
            Next
        Next
    End Sub

End Module
