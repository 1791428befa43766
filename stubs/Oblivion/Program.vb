' Stand-in for the game's install, not the game. Run once, it does what the game's setup does for
' the installer: it records its own folder, ending in "/", under the registry value that the
' installer reads, and lays the placeholder Data files beside it under the names that the
' installer builds (a backslash is a plain file-name character under Mono). With --no-si the
' install has no Shivering Isles.
Module Program
    Sub Main(ByVal args() As String)
        Dim sDir As String = AppDomain.CurrentDomain.BaseDirectory
        Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bethesda Softworks\Oblivion", "Installed Path", sDir)
        IO.File.WriteAllText(sDir + "Data\Oblivion.esm", "placeholder master file of the stand-in install")
        If Array.IndexOf(args, "--no-si") >= 0 Then
            IO.File.Delete(sDir + "Data\DLCShiveringIsles.esp")
        Else
            IO.File.WriteAllText(sDir + "Data\DLCShiveringIsles.esp", "placeholder Shivering Isles plugin of the stand-in install")
        End If
    End Sub
End Module
