' Test helpers: a run folder with placeholder plugins as the working folder, stand-in game installs
' (stubs/Oblivion, built per file version by the test project) registered in the test registry
' (MONO_REGISTRY_PATH, set by tests/run), and a timer that answers the program's dialogs.
Module StandIns
    Public Const sKeyOblivion As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Bethesda Softworks\Oblivion"
    Public ReadOnly Plugins As String() = {"JPBooks\JPBooks_Vanilla.esp", "JPBooks\JPBooks_Vanilla+SI.esp",
        "JPBooks\JPBooks_Ob1.1.esp", "morrowindJPbooks\morrowindJPbooks.esp", "morrowindJPbooks\morrowindJPbooks_light.esp",
        "morrowindJPbooks\morrowindJPbooks_Ob1.1.esp", "JPBooks_Merged\JPBooks_Merged[V+M].esp",
        "JPBooks_Merged\JPBooks_Merged[V+ML].esp", "JPBooks_Merged\JPBooks_Merged[V+S+M].esp",
        "JPBooks_Merged\JPBooks_Merged[V+S+ML].esp"}

    Private Function NewFolder() As String
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) + "/"
        IO.Directory.CreateDirectory(sDir)
        Return sDir
    End Function

    ' The placeholder plugins, less those left out, in a new working folder.
    Public Sub RunFolder(ByVal ParamArray leftOut() As String)
        Dim sDir As String = NewFolder()
        For Each sPlugin As String In Plugins
            If Array.IndexOf(leftOut, sPlugin) < 0 Then IO.File.WriteAllText(sDir + sPlugin, "placeholder plugin")
        Next
        Environment.CurrentDirectory = sDir
    End Sub

    ' A stand-in install of that file version, with or without SI, registered unless told not to.
    Public Function Install(ByVal sVersion As String, ByVal bSI As Boolean, Optional ByVal bRegister As Boolean = True) As String
        Dim sDir As String = NewFolder()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "standin", sVersion, "Oblivion.exe"), sDir + "Oblivion.exe")
        IO.File.WriteAllText(sDir + "Data\Oblivion.esm", "placeholder")
        If bSI Then IO.File.WriteAllText(sDir + "Data\DLCShiveringIsles.esp", "placeholder")
        If bRegister Then Microsoft.Win32.Registry.SetValue(sKeyOblivion, "Installed Path", sDir)
        Return sDir
    End Function

    Public Sub Unregister()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Bethesda Softworks\Oblivion", True)
            If key IsNot Nothing Then key.DeleteValue("Installed Path", False)
        End Using
    End Sub

    Public Function Opened() As Form1
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ' Runs the action while each dialog that opens gets the next answer: a DialogResult for a
    ' message box, a file name for the file dialog, or an Action(Of Form). Gives "caption: text" of
    ' each; one left open two seconds after its answer is closed and given as "left open: ...".
    Public Function Answering(ByVal action As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim shown As New List(Of String)
        Dim queue As New Queue(Of Object)(answers)
        Dim answered As New Dictionary(Of Form, Date)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In New ArrayList(Application.OpenForms)
                    If Not f.Modal OrElse Not f.Visible Then Continue For
                    If answered.ContainsKey(f) Then
                        If Date.Now - answered(f) > TimeSpan.FromSeconds(2) Then
                            shown.Add("left open: " + f.Text)
                            f.DialogResult = DialogResult.Cancel
                        End If
                        Continue For
                    End If
                    answered(f) = Date.Now
                    Dim field As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                    shown.Add(f.Text + If(field Is Nothing, "", ": " + field.GetValue(f)))
                    Dim answer As Object = If(queue.Count > 0, queue.Dequeue(), DialogResult.Cancel)
                    ' Answered after this tick, so that a dialog which the answer opens is answered too.
                    f.BeginInvoke(New MethodInvoker(
                        Sub()
                            If TypeOf answer Is DialogResult Then
                                f.DialogResult = answer
                            ElseIf TypeOf answer Is String Then
                                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                                CType(f.AcceptButton, Button).PerformClick()
                            Else
                                CType(answer, Action(Of Form))(f)
                            End If
                        End Sub))
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function
End Module
