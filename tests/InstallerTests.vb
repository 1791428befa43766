' Each test drives the real Form1 (and Dialog1) as the program does, against stand-ins.
Public Class InstallerTests
    ''' <summary>
    ''' Caption prefix that Form1 shows; each title assertion appends the environment text or an
    ''' error to it.
    ''' </summary>
    Private Const sTitle As String = "JPBooks Installer (1.0.0.0)  あなたの環境："

    <Fact>
    Public Sub Start_ShowsTheRegisteredInstall_OrAsksForThePath()
        RunFolder("morrowindJPbooks\morrowindJPbooks_Ob1.1.esp")
        Dim sDir As String = Install("1.2.0416", True)
        IO.File.WriteAllText(sDir + "Data\JPBooks_Vanilla.esp", "installed before")
        Using f As Form1 = Opened()
            Assert.Equal(sTitle + "Oblivion 1.2, Vanilla+SI", f.Text)
            Assert.EndsWith("Oblivion環境：Oblivion 1.2, Vanilla+SI" + vbCrLf + "　exeのバージョン：1.2.0416", f.TextBox_Help.Text)
            Assert.Equal(sDir, f.TextBox_PathObInstalled.Text)
            ' Bold marks the radios that match the detected environment, 1.2 with SI; the
            ' vanilla-only choices on the next line are not bold.
            Assert.True(f.Radio_JPBooksVS.Font.Bold And f.Radio_Mw.Font.Bold And f.Radio_Merged_VSM.Font.Bold)
            Assert.False(f.Radio_JPBooksV.Font.Bold Or f.Radio_Merged_VM.Font.Bold)
            Assert.Equal(Color.Blue, f.Radio_JPBooksV.ForeColor)
            Assert.Equal(SystemColors.WindowText, f.Radio_JPBooksVS.ForeColor)
            Assert.False(f.Radio_MwOb11.Enabled)
            Assert.True(f.Radio_MwL.Enabled)
        End Using
        ' With the registry value deleted, the next form finds no path, so both its title and the
        ' path box turn into prompts.
        Unregister()
        Using f As Form1 = Opened()
            Assert.Equal(sTitle + "指定されたパスは正しくないようです。指定し直して下さい。", f.Text)
            Assert.Equal("Oblivion.exeの場所を手動で指定して下さい", f.TextBox_PathObInstalled.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PathByHand_TakesThePickedInstallOverTheRegistrys()
        RunFolder()
        Install("1.2.0416", True)
        Dim sPicked As String = Install("1.1.511", False, False)
        Using f As Form1 = Opened()
            ' A string answer is typed into the file dialog's editable combo and accepted. Only
            ' the caption is recorded, because that dialog has no msgbox_text field.
            Dim shown As List(Of String) = Answering(Sub() f.Button_Path.PerformClick(), sPicked + "Oblivion.exe")
            Assert.Equal({"インストールされたOblivion.exeを選択してください。"}, shown)
            Assert.Equal(sTitle + "Oblivion 1.1, Vanilla", f.Text)
            Assert.Equal(sPicked, f.TextBox_PathObInstalled.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Install_CopiesTheChosenPluginIntoData()
        RunFolder()
        Dim sDir As String = Install("1.2.0416", True)
        Using f As Form1 = Opened()
            ' A choice cancelled at the prompt is not installed with the next one.
            f.Radio_JPBooksV.Checked = True
            ' The first answer (No) declines the confirmation, and the OK closes the cancel
            ' notice, which is item 1 of the shown list.
            Assert.Equal("Notice: インストールをキャンセルしました。", Answering(Sub() f.Button_Install.PerformClick(), DialogResult.No, DialogResult.OK)(1))
            f.Radio_JPBooksVS.Checked = True
            Dim shown As List(Of String) = Answering(Sub() f.Button_Install.PerformClick(), DialogResult.Yes)
            Assert.Equal({"Install: 以下のファイルをインストールする事を選択しています。実行しますか？" + vbCrLf + vbCrLf + "JPBooks_Vanilla+SI.esp" + vbCrLf}, shown)
            Assert.True(IO.File.Exists(sDir + "Data\JPBooks_Vanilla+SI.esp"))
            Assert.False(IO.File.Exists(sDir + "Data\JPBooks_Vanilla.esp"))
            Assert.Equal(Color.Blue, f.Radio_JPBooksVS.ForeColor)
        End Using
    End Sub

    ' JPBooks_Vanilla+SI needs Oblivion 1.2 and SI.
    <Theory>
    <InlineData("1.1.511", True, -11)>
    <InlineData("1.2.0416", False, -122)>
    <InlineData("0.9.1", True, -9)>
    Public Sub Install_WarningAnsweredNo_CopiesNothingAndGivesItsCode(ByVal sVersion As String, ByVal bSI As Boolean, ByVal iCode As Integer)
        RunFolder()
        Dim sDir As String = Install(sVersion, bSI)
        Using f As Form1 = Opened()
            f.Radio_JPBooksVS.Checked = True
            ' The warning about the unmet requirement is answered No, then the cancel notice is
            ' answered OK. The notice carries the code given for that case.
            Dim shown As List(Of String) = Answering(Sub() f.Button_Install.PerformClick(), DialogResult.No, DialogResult.OK)
            Assert.Equal(2, shown.Count)
            Assert.StartsWith("Warning: ", shown(0))
            Assert.Equal("Notice: インストールをキャンセルしました(" + CStr(iCode) + ")", shown(1))
            Assert.False(IO.File.Exists(sDir + "Data\JPBooks_Vanilla+SI.esp"))
        End Using
    End Sub

    <Fact>
    Public Sub InstallAndUninstall_Refuse_WithNothingChosenOrAWrongPath()
        RunFolder()
        Dim sDir As String = Install("1.2.0416", True)
        Using f As Form1 = Opened()
            Dim shown As List(Of String) = Answering(Sub() f.Button_Install.PerformClick(), DialogResult.OK)
            ' With no radio checked, install stops at the notice and copies nothing.
            Assert.Equal({"Notice: ファイルが何も選択されていません。Ob1.1:0, Ob1.2:0,SI:0"}, shown)
            ' Backslashes are plain name characters here, so the three files are Oblivion.exe plus
            ' the two Data\ files made by Install, all directly in sDir. A count of three
            ' therefore means nothing was added.
            Assert.Equal(3, IO.Directory.GetFiles(sDir).Length)
        End Using
        Unregister()
        Using f As Form1 = Opened()
            f.Radio_JPBooksV.Checked = True
            ' Both buttons run in one action, so each gets one OK, and both refuse with the same
            ' path error.
            Dim shown As List(Of String) = Answering(Sub()
                                                         f.Button_Install.PerformClick()
                                                         f.Button_Uninstall.PerformClick()
                                                     End Sub, DialogResult.OK, DialogResult.OK)
            Assert.Equal(2, shown.Count)
            Assert.All(shown, Sub(s) Assert.Equal("Error: インストールパス設定がおかしいようです。確認し直してみて下さい。", s))
        End Using
    End Sub

    <Fact>
    Public Sub Uninstall_RemovesTheTenPluginsAndLeavesOtherFiles()
        RunFolder()
        Dim sDir As String = Install("1.2.0416", True)
        For Each sPlugin As String In Plugins
            ' The folder part is cut off and Data\ is put in front. For example,
            ' "JPBooks\JPBooks_Vanilla.esp" becomes "Data\JPBooks_Vanilla.esp", which is the name
            ' the form builds.
            IO.File.WriteAllText(sDir + "Data\" + sPlugin.Substring(sPlugin.IndexOf("\") + 1), "installed")
        Next
        IO.File.WriteAllText(sDir + "Data\Other.esp", "another mod")
        Using f As Form1 = Opened()
            Answering(Sub() f.Button_Uninstall.PerformClick(), DialogResult.Yes)
            ' After uninstall, only the install's own files and the unrelated plugin remain. They
            ' are sorted ordinally so the order is fixed.
            Assert.Equal({"Data\DLCShiveringIsles.esp", "Data\Oblivion.esm", "Data\Other.esp", "Oblivion.exe"},
                         IO.Directory.GetFiles(sDir).Select(Function(s) IO.Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal))
            Assert.Equal(SystemColors.WindowText, f.Radio_JPBooksV.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub Merged_DisablesTheSingles_ResetEnablesThoseWithASource()
        RunFolder("JPBooks\JPBooks_Ob1.1.esp")
        Dim sDir As String = Install("1.2.0416", True)
        Using f As Form1 = Opened()
            Dim singles As RadioButton() = {f.Radio_JPBooksV, f.Radio_JPBooksVS, f.Radio_JPBooksOb11, f.Radio_Mw, f.Radio_MwL, f.Radio_MwOb11}
            f.Radio_JPBooksV.Checked = True
            ' Checking a merged radio disables all six single radios, including the one still
            ' checked.
            f.Radio_Merged_VM.Checked = True
            Assert.All(singles, Sub(r) Assert.False(r.Enabled))
            ' The check left on the disabled single radio is not installed.
            Dim shown As List(Of String) = Answering(Sub() f.Button_Install.PerformClick(), DialogResult.Yes)
            Assert.EndsWith(vbCrLf + vbCrLf + "JPBooks_Merged[V+M].esp" + vbCrLf, shown(0))
            Assert.False(IO.File.Exists(sDir + "Data\JPBooks_Vanilla.esp"))
            f.Button_Reset.PerformClick()
            ' Reset clears every check, then enables again only the radios whose source plugin is
            ' in the working folder.
            Assert.All(singles.Concat({f.Radio_Merged_VM}), Sub(r) Assert.False(r.Checked))
            Assert.Equal({True, True, False, True, True, True}, singles.Select(Function(r) r.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Help_ShowsTheHoveredControlsText_AndTheDefaultAfter()
        Using f As Form1 = Opened()
            Dim sDefault As String = f.TextBox_Help.Text
            ' OnMouseHover and OnMouseLeave are protected, so they are invoked by reflection on
            ' Button_Exit to raise its hover and leave events.
            Dim raise = Sub(sName As String) GetType(Control).GetMethod(sName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.Button_Exit, {EventArgs.Empty})
            raise("OnMouseHover")
            Assert.Equal("このプログラムを終了します", f.TextBox_Help.Text)
            raise("OnMouseLeave")
            Assert.Equal(sDefault, f.TextBox_Help.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VersionDialog_ShowsTheVersionAndAnImage_AndItsButtonClosesIt()
        Using f As Form1 = Opened()
            Dim dialog As Dialog1 = Nothing
            Dim sVersion As String = Nothing
            Dim image As Image = Nothing
            Dim iImages As Integer = 0
            ' An Action(Of Form) answer gets the dialog itself. It reads the controls while the
            ' dialog is open, then closes it with its own OK button.
            Dim shown As List(Of String) = Answering(Sub() f.Button_Info.PerformClick(), New Action(Of Form)(
                Sub(d)
                    dialog = d
                    sVersion = dialog.TextBox_Version.Text
                    image = dialog.PictureBox1.Image
                    iImages = dialog.ImageList_Tamanegi.Images.Count
                    dialog.Button_OK.PerformClick()
                End Sub))
            Assert.Equal({"バージョン情報"}, shown)
            Assert.Equal("1.0.0.0", sVersion)
            Assert.Equal(6, iImages)
            Assert.NotNull(image)
            ' After its OK button, the dialog is disposed as well as closed.
            Assert.True(dialog.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub CheckPath_AddsOneBitPerPieceFound()
        ' The install is not registered, and check_path is called directly with each piece given
        ' as a path.
        Dim sDir As String = Install("1.2.0416", True, False)
        Dim sExe As String = sDir + "Oblivion.exe", sEsm As String = sDir + "Data\Oblivion.esm", sSI As String = sDir + "Data\DLCShiveringIsles.esp"
        Using f As New Form1
            ' Each piece found adds a bit: folder 1, exe 2, esm 4, SI 8. All four found give 15,
            ' and a missing folder, exe, esm or SI gives 14, 13, 11 or 7.
            Assert.Equal(15, f.check_path(sDir, sExe, sEsm, sSI))
            Assert.Equal(14, f.check_path(sDir + "none/", sExe, sEsm, sSI))
            Assert.Equal(13, f.check_path(sDir, sDir + "none.exe", sEsm, sSI))
            Assert.Equal(11, f.check_path(sDir, sExe, sDir + "none.esm", sSI))
            Assert.Equal(7, f.check_path(sDir, sExe, sEsm, sDir + "none.esp"))
        End Using
    End Sub

    <Fact>
    Public Sub Version_11AndOthers_MapToTheirEnvironment()
        RunFolder()
        Install("1.1.511", False)
        Using f As Form1 = Opened()
            Assert.Equal(sTitle + "Oblivion 1.1, Vanilla", f.Text)
            Assert.True(f.Radio_JPBooksOb11.Font.Bold And f.Radio_MwOb11.Font.Bold)
            Assert.False(f.Radio_JPBooksV.Font.Bold Or f.Radio_Mw.Font.Bold)
        End Using
        ' Install registers again and overwrites the value, so the next form reads the 0.9.1
        ' install.
        Install("0.9.1", True)
        Using f As Form1 = Opened()
            Assert.Equal(sTitle + "非推奨のバージョン, Vanilla+SI", f.Text)
        End Using
    End Sub
End Class
