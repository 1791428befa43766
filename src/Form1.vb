''' <summary>
''' Copies chosen game plugin files from folders under the working directory into the game's Data
''' folder, and deletes them again. On load, init_form disables the radio for each bundled file that
''' is missing. get_ob_env then finds the install, preferring a picked Oblivion.exe over the
''' registry, and scores it with check_path. From that score and the exe version it sets bFlagValid,
''' bFlagSI and iFlagObVer, and it redraws fonts, blue installed markers, the title and the help
''' text. Install turns each checked, enabled radio into a bFlagInstall flag, warns about
''' mismatches, confirms, and then calls uninstall_esps, install_esps and get_ob_env in that order.
''' Hover handlers show fixed help text, and leave handlers put back sMsgDefaultHelp.
''' </summary>
Public Class Form1
    ':: 変数初期化 ::
    'esp名称
    Dim sNameJPBooksVanilla As String = "JPBooks_Vanilla.esp"
    ''' <summary>
    ''' Each plugin name serves both as the file name inside its source folder and as the name
    ''' written to and deleted from Data, so changing one here changes what init_form, install_esps,
    ''' uninstall_esps and the blue markers look for.
    ''' </summary>
    Dim sNameJPBooksVanillaSI As String = "JPBooks_Vanilla+SI.esp"
    Dim sNameJPBooksOb11 As String = "JPBooks_Ob1.1.esp"
    Dim sNameMorrowindJPbooks As String = "morrowindJPbooks.esp"
    Dim sNameMorrowindJPbooksLight As String = "morrowindJPbooks_light.esp"
    Dim sNameMorrowindJPbooksOb11 As String = "morrowindJPbooks_Ob1.1.esp"
    Dim sNameJPBooksMergedVM As String = "JPBooks_Merged[V+M].esp"
    Dim sNameJPBooksMergedVML As String = "JPBooks_Merged[V+ML].esp"
    Dim sNameJPBooksMergedVSM As String = "JPBooks_Merged[V+S+M].esp"
    Dim sNameJPBooksMergedVSML As String = "JPBooks_Merged[V+S+ML].esp"

    'ディレクトリ名称
    Dim sDirBaseJPBooks As String = "JPBooks"
    ''' <summary>
    ''' The three folder names are relative, so the source files are looked up under the current
    ''' working directory, not under a fixed install location.
    ''' </summary>
    Dim sDirBaseMorrowindJPbooks As String = "morrowindJPbooks"
    Dim sDirBaseJPBooksMerged As String = "JPBooks_Merged"

    'esp配置用相対パス名称
    Dim sRPathJPBooksVanillaEsp As String = sDirBaseJPBooks + "\" + sNameJPBooksVanilla
    ''' <summary>
    ''' Each relative path is folder, backslash and name; init_form tests these to enable radios,
    ''' and install_esps copies from them.
    ''' </summary>
    Dim sRPathJPBooksVanillaSIEsp As String = sDirBaseJPBooks + "\" + sNameJPBooksVanillaSI
    Dim sRPathJPBooksOb11Esp As String = sDirBaseJPBooks + "\" + sNameJPBooksOb11
    Dim sRPathMorrowindJPbooksEsp As String = sDirBaseMorrowindJPbooks + "\" + sNameMorrowindJPbooks
    Dim sRPathMorrowindJPbooksLightEsp As String = sDirBaseMorrowindJPbooks + "\" + sNameMorrowindJPbooksLight
    Dim sRPathMorrowindJPbooksOb11Esp As String = sDirBaseMorrowindJPbooks + "\" + sNameMorrowindJPbooksOb11
    Dim sRPathJPBooksMergedVM As String = sDirBaseJPBooksMerged + "\" + sNameJPBooksMergedVM
    Dim sRPathJPBooksMergedVML As String = sDirBaseJPBooksMerged + "\" + sNameJPBooksMergedVML
    Dim sRPathJPBooksMergedVSM As String = sDirBaseJPBooksMerged + "\" + sNameJPBooksMergedVSM
    Dim sRPathJPBooksMergedVSML As String = sDirBaseJPBooksMerged + "\" + sNameJPBooksMergedVSML
    'パスチェック用フラグ
    Dim bFlagExistJPBooksVanillaEsp As Boolean = False
    ''' <summary>
    ''' init_form sets these once at load, and Button_Reset reads them to decide which single-file
    ''' radios to re-enable.
    ''' </summary>
    Dim bFlagExistJPBooksVanillaSIEsp As Boolean = False
    Dim bFlagExistJPBooksOb11Esp As Boolean = False
    Dim bFlagExistMorrowindJPbooksEsp As Boolean = False
    Dim bFlagExistMorrowindJPbooksLightEsp As Boolean = False
    Dim bFlagExistMorrowindJPbooksOb11Esp As Boolean = False
    Dim bFlagExistJPBooksMergedVM As Boolean = False
    Dim bFlagExistJPBooksMergedVML As Boolean = False
    Dim bFlagExistJPBooksMergedVSM As Boolean = False
    Dim bFlagExistJPBooksMergedVSML As Boolean = False

    'MsgBox メッセージ用文字列
    Dim sMsgDefaultHelp As String = Nothing

    'インストールパス情報(Registory)
    Dim sPathOblivionDirRegistory As String = Nothing 'レジストリから取得したInstallLog ただし ..\ が付いてる可能性有り(無ければ付与する)
    ''' <summary>
    ''' These three are used only when get_ob_env picks the registry source, which needs a nonzero
    ''' registry mask and no nonzero manual mask.
    ''' </summary>
    Dim sPathOblivionExeRegistory As String = Nothing 'レジストリから取得したInstallLog から計算で作成
    Dim sPathSIespRegistory As String = Nothing 'レジストリから取得したInstallLog から計算で作成
    Dim sPathVanillaEsmRegistory As String = Nothing 'レジストリから取得したInstallLog から計算で作成

    'インストールパス情報(Manual)
    Dim sPathOblivionDirManual As String = Nothing '手動設定して取得したPathOblivion.exe ただし ..\ が付いてる可能性有り(無ければ付与する)
    ''' <summary>
    ''' Button_Path sets this, and no other code writes it; while it is Nothing, get_ob_env skips
    ''' the manual branch and iFlagManual stays 0.
    ''' </summary>
    Dim sPathOblivionExeManual As String = Nothing 'Manualにより取得したOblivion.exe へのパス
    Dim sPathSIespManual As String = Nothing 'Manualにより取得したOblivion.exe から計算で作成
    Dim sPathVanillaEsmManual As String = Nothing 'Manualにより取得したOblivion.exe から計算で作成

    'インストールパス情報(固定)
    Dim sPathOblivionDirTarget As String = Nothing
    ''' <summary>
    ''' get_ob_env copies the manual set or the registry set in here. install_esps, uninstall_esps
    ''' and the blue markers all build their Data paths from sPathOblivionDirTarget.
    ''' </summary>
    Dim sPathOblivionExeTarget As String = Nothing
    Dim sPathSIespTarget As String = Nothing
    Dim sPathVanillaEsmTarget As String = Nothing

    ''' <summary>
    ''' sMsgEnvTotal is the version label and the SI label joined by a comma, or a request to set
    ''' the path again; the title and the default help both show it.
    ''' </summary>
    Dim sMsgEnvTotal As String = Nothing
    Dim sMsgEnvBasic As String = Nothing
    Dim sMsgEnvOb As String = Nothing
    ''' <summary>
    ''' Written only when the chosen mask is 3 or more and the exe's version can be read; otherwise
    ''' it keeps its previous value, which is Nothing until the first successful read.
    ''' </summary>
    Dim sVerOblivion As String = Nothing

    Dim bFlagSI As Boolean = False 'SIが導入されているか
    Dim iFlagEnv As Integer = Nothing '解析済み(環境ごとに処理を分岐の事)の印
    Dim bFlagCheck As Boolean = False 'Oblivion.exeからifnoを既に取得したか
    ''' <summary>
    ''' get_ob_env assigns only 0, 1 or 2 here. Button_Install branches on 1 and 2 and handles any
    ''' other value as an environment it can't analyse.
    ''' </summary>
    Dim iFlagObVer As Integer = 0 'Ob1.1=1, Ob1.2=2, 他=0か-1
    Dim bFlagValid As Boolean = False 'パスが正しく設定されているか

    ''' <summary>
    ''' One flag per plugin. Button_Install sets them from the radios, install_esps copies each
    ''' flagged file and then clears them all, and Button_Reset clears them as well.
    ''' </summary>
    Dim bFlagInstallJPBooksV As Boolean = False
    Dim bFlagInstallJPBooksVS As Boolean = False
    Dim bFlagInstallJPBooksOb11 As Boolean = False
    Dim bFlagInstallMw As Boolean = False
    Dim bFlagInstallMwL As Boolean = False
    Dim bFlagInstallMwOb11 As Boolean = False
    Dim bFlagInstallMergedVM As Boolean = False
    Dim bFlagInstallMergedVML As Boolean = False
    Dim bFlagInstallMergedVSM As Boolean = False
    Dim bFlagInstallMergedVSML As Boolean = False
    '初期化完了
    'その他
    Dim sVerThis As String = My.Application.Info.Version.ToString

    ':: 起動処理 ::
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' init_form runs first and disables radios whose source file is missing. get_ob_env then
        ' finds the game and sets fonts, colours, title and help text.
        init_form()
        get_ob_env()
    End Sub

    '### Component への参照 ###
    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OpenFileDialog1_FileOk_1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub Label_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Path.Click

    End Sub

    Private Sub Label_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Select.Click

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Path.Click

        ' The stream is opened only to confirm that the picked file can be read. If opening fails,
        ' control jumps to the Catch before the manual path is stored, so get_ob_env does not run.
        Dim myStream As IO.Stream = Nothing
        'Create New OFD
        Dim openFileDialog1 As New OpenFileDialog()
        'OFD Features
        openFileDialog1.Title = "インストールされたOblivion.exeを選択してください。"
        ' The filter matches only files named Oblivion.exe, so the user can't pick a different
        ' executable from this dialog.
        openFileDialog1.Filter = "Oblivion.exe|Oblivion.exe"
        openFileDialog1.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back when the dialog closes, so
        ' the relative source paths keep resolving where they did before.
        openFileDialog1.RestoreDirectory = True

        'Check to make sure if user selected the file
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                'Read the file
                myStream = openFileDialog1.OpenFile()
                ' Stored before get_ob_env runs, so the recompute sees the manual path and prefers
                ' it over the registry.
                sPathOblivionExeManual = openFileDialog1.FileName
                ' Recomputes everything with the new manual path, so a good pick updates the
                ' title, fonts, blue markers and help text at once.
                get_ob_env()
                ' A picked exe scores at least 2 in check_path, so get_ob_env has already chosen
                ' the manual source, and this writes the same directory that get_ob_env put in the
                ' box.
                If (sPathOblivionExeManual IsNot Nothing) Then
                    TextBox_PathObInstalled.Text = sPathOblivionDirManual
                Else
                    TextBox_PathObInstalled.Text = "Oblivion.exeの場所を手動で指定して下さい"
                End If


            Catch Ex As Exception
                ' Errors from opening the file, or from anything get_ob_env throws, end up here;
                ' the manual path may already be stored by then.
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                'Dont forget to close your filestream to unload the file
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If

            End Try
        End If
    End Sub


    Private Sub Button_Path_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Path.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Turns the radio selection into install flags, then warns when the choice does not fit the
    ''' detected version or SI. After a final confirmation it clears every known plugin from Data
    ''' and copies only the chosen ones.
    ''' </summary>
    Private Sub Button_Install_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Install.Click
        ' bFlagValid is True only when the target mask is 7 or more. That mask comes from the
        ' manual or registry branch, so sPathOblivionDirTarget is set beyond this point.
        If bFlagValid Then
            ' These count the selected files by what they need: Oblivion 1.1, Oblivion 1.2, or SI.
            ' The radios in each group box are mutually exclusive, so at most one per group can be
            ' checked.
            Dim iCountOb11 As Integer = 0
            Dim iCountOb12 As Integer = 0
            Dim iCountSI As Integer = 0
            ' Set to 1 to go ahead or -1 when nothing is selected; every result branch at the end
            ' resets it to 0.
            Dim iFlagA As Integer = 0 'for 返り値
            Dim sMsgResult As MsgBoxResult 'for MsgBox
            ' Starts as Nothing. VB's + with Nothing and a string gives the string, so the first
            ' selected name starts the list without a leading blank.
            Dim sMsgInstallList As String = Nothing
            Dim sMsgAll As String = Nothing

            ' Cleared first, so that a selection cancelled earlier is not installed with this one.
            bFlagInstallJPBooksV = False
            bFlagInstallJPBooksVS = False
            bFlagInstallJPBooksOb11 = False
            bFlagInstallMw = False
            bFlagInstallMwL = False
            bFlagInstallMwOb11 = False
            bFlagInstallMergedVM = False
            bFlagInstallMergedVML = False
            bFlagInstallMergedVSM = False
            bFlagInstallMergedVSML = False

            ' A radio counts only if it is both checked and enabled. Choosing a Merged variant
            ' disables the single-file radios without unchecking them, so a check left on a
            ' disabled radio is not installed with the Merged file.
            If ((Radio_JPBooksV.Checked = True) And (Radio_JPBooksV.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksVanilla + vbCrLf
                iCountOb12 = iCountOb12 + 1
                bFlagInstallJPBooksV = True
            End If

            ' Vanilla+SI counts as a 1.2 file and also as needing SI. For example, Vanilla+SI plus
            ' morrowindJPbooks gives iCountOb12 = 2, iCountSI = 1 and iCountOb11 = 0.
            If ((Radio_JPBooksVS.Checked = True) And (Radio_JPBooksVS.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksVanillaSI + vbCrLf
                iCountOb12 = iCountOb12 + 1
                iCountSI = iCountSI + 1
                bFlagInstallJPBooksVS = True
            End If

            If ((Radio_JPBooksOb11.Checked = True) And (Radio_JPBooksOb11.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksOb11 + vbCrLf
                ' Only the two Ob1.1 variants add to iCountOb11; every other file counts toward
                ' 1.2.
                iCountOb11 = iCountOb11 + 1
                bFlagInstallJPBooksOb11 = True
            End If

            If ((Radio_Mw.Checked = True) And (Radio_Mw.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameMorrowindJPbooks + vbCrLf
                iCountOb12 = iCountOb12 + 1
                bFlagInstallMw = True
            End If

            If ((Radio_MwL.Checked = True) And (Radio_MwL.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameMorrowindJPbooksLight + vbCrLf
                iCountOb12 = iCountOb12 + 1
                bFlagInstallMwL = True
            End If

            If ((Radio_MwOb11.Checked = True) And (Radio_MwOb11.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameMorrowindJPbooksOb11 + vbCrLf
                iCountOb11 = iCountOb11 + 1
                bFlagInstallMwOb11 = True
            End If

            ' All four Merged files count as 1.2 files. V+S+M and V+S+ML also count as needing SI,
            ' while V+M and V+ML do not.
            If ((Radio_Merged_VM.Checked = True) And (Radio_Merged_VM.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksMergedVM + vbCrLf
                iCountOb12 = iCountOb12 + 1
                bFlagInstallMergedVM = True
            End If

            If ((Radio_Merged_VML.Checked = True) And (Radio_Merged_VML.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksMergedVML + vbCrLf
                iCountOb12 = iCountOb12 + 1
                bFlagInstallMergedVML = True
            End If

            If ((Radio_Merged_VSM.Checked = True) And (Radio_Merged_VSM.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksMergedVSM + vbCrLf
                iCountOb12 = iCountOb12 + 1
                iCountSI = iCountSI + 1
                bFlagInstallMergedVSM = True
            End If

            If ((Radio_Merged_VSML.Checked = True) And (Radio_Merged_VSML.Enabled = True)) Then
                sMsgInstallList = sMsgInstallList + sNameJPBooksMergedVSML + vbCrLf
                iCountOb12 = iCountOb12 + 1
                iCountSI = iCountSI + 1
                bFlagInstallMergedVSML = True
            End If

            ' Mismatch warnings. The 1.1 branch warns about 1.2 files, and the 1.2 branch warns
            ' about 1.1 files. The SI requirement is checked only on the 1.2 branch, and only when
            ' the 1.1 warning was not declined.
            If (iFlagObVer = 1) Then 'Oblivion1.1なのに...
                ' Example: on 1.1 with JPBooks_Vanilla and morrowindJPbooks_Ob1.1 selected,
                ' iCountOb12 is 1, so this warning appears. With only the two Ob1.1 files selected
                ' it is skipped and iFlagA becomes 1.
                If (iCountOb12 > 0) Then
                    sMsgResult = MsgBox("あなたの環境は Oblivion 1.1 ですが、 Oblivion 1.2 環境用のファイルを選択しています。ゲームプレイに問題が出る可能性が有ります。無視してインストールしますか？", MsgBoxStyle.YesNo, "Warning")
                    If sMsgResult = MsgBoxResult.Yes Then
                        iFlagA = 1
                    Else
                        ' Values below -1 mark a cancel and are shown in the cancel message: -11
                        ' for a 1.1 mismatch, -121 for a 1.2 mismatch, -122 for missing SI, -9 for
                        ' an unknown environment.
                        iFlagA = -11  'Cancel
                    End If
                Else
                    iFlagA = 1
                End If

            ElseIf (iFlagObVer = 2) Then 'Oblivion1.2なのに...
                ' Example: on 1.2 with JPBooks_Ob1.1 and morrowindJPbooks_light selected,
                ' iCountOb11 is 1 and this warning appears; Yes gives 1 and No gives -121.
                If (iCountOb11 > 0) Then
                    sMsgResult = MsgBox("あなたの環境は Oblivion 1.2 ですが、 Oblivion 1.1 環境用のファイルを選択しています。問題は殆ど無いと思いますが余り意味は有りません。無視してインストールしますか？", MsgBoxStyle.YesNo, "Warning")
                    If sMsgResult = MsgBoxResult.Yes Then
                        iFlagA = 1
                    Else
                        iFlagA = -121  'Cancel
                    End If
                Else
                    iFlagA = 1
                End If

                ' iFlagA is 1 here only if no 1.1 file was chosen or the user accepted, so a
                ' declined 1.1 warning skips this prompt. Example: mask 7 (no SI) with Merged
                ' V+S+M gives iCountSI 1 and shows this warning.
                If ((Not bFlagSI) And (iCountSI > 0) And (iFlagA = 1)) Then 'SI入ってないのにSI必須ファイルを選択...
                    sMsgResult = MsgBox("あなたの環境には SI (Shivering Isles) が導入されていませんが、SI必須のファイルを選択しています。ゲームプレイに問題が出る可能性が有ります。無視してインストールしますか？", MsgBoxStyle.YesNo, "Warning")
                    If sMsgResult = MsgBoxResult.Yes Then
                        iFlagA = 1
                    Else
                        iFlagA = -122  'Cancel
                    End If
                End If
            Else '?
                ' Reached whenever iFlagObVer is 0, meaning the exe version matched neither known
                ' string or could not be read; the answer here stands in for both the version and
                ' the SI checks.
                sMsgResult = MsgBox("あなたの環境は解析不能です。何が起こるか分かりません。無視してインストールしますか？", MsgBoxStyle.YesNo, "Warning")
                If sMsgResult = MsgBoxResult.Yes Then
                    iFlagA = 1
                Else
                    iFlagA = -9 'Cancel
                End If
            End If

            ' This runs after the prompts and overrides their answer. With nothing selected iFlagA
            ' becomes -1, even if the user said Yes to a warning.
            If ((iCountOb11 = 0) And (iCountOb12 = 0)) Then
                iFlagA = -1
            End If

            If (iFlagA = 1) Then 'OK
                ' The confirmation lists every file to be copied, one per line, in the order the
                ' radios were tested.
                sMsgAll = "以下のファイルをインストールする事を選択しています。実行しますか？" + vbCrLf + vbCrLf + sMsgInstallList
                sMsgResult = MsgBox(sMsgAll, MsgBoxStyle.YesNo, "Install")

                ' Yes removes all ten known plugin names from Data and then copies only the
                ' flagged ones. Swapping uninstall_esps and install_esps would delete the files
                ' just copied.
                If (sMsgResult = MsgBoxResult.Yes) Then
                    'Add
                    'インストール全部やります
                    uninstall_esps()
                    install_esps()
                    ' Re-reads the environment so the blue installed markers match the new
                    ' contents of Data.
                    get_ob_env()
                Else
                    ' The flags set above stay True after a cancel; the next Install click clears
                    ' them before reading the radios, and Reset clears them too.
                    MsgBox("インストールをキャンセルしました。", MsgBoxStyle.OkOnly, "Notice")
                End If

                iFlagA = 0
            ElseIf (iFlagA = -1) Then
                ' All three counts are 0 here.
                sMsgAll = "ファイルが何も選択されていません。Ob1.1:" + CStr(iCountOb11) + ", " _
                    + "Ob1.2:" + CStr(iCountOb12) + "," _
                    + "SI:" + CStr(iCountSI)
                MsgBox(sMsgAll, MsgBoxStyle.OkOnly, "Notice")
                iFlagA = 0
            ElseIf (iFlagA < -1) Then
                sMsgAll = "インストールをキャンセルしました(" + CStr(iFlagA) + ")"
                MsgBox(sMsgAll, MsgBoxStyle.OkOnly, "Notice")
                iFlagA = 0
            Else
                MsgBox("予期せぬエラー", MsgBoxStyle.OkOnly, "Fatal Eror")
                iFlagA = 0
            End If
        Else
            ' Shown when get_ob_env found no target scoring 7 or more, that is, no source whose
            ' folder holds both Oblivion.exe and Data\Oblivion.esm.
            MsgBox("インストールパス設定がおかしいようです。確認し直してみて下さい。", MsgBoxStyle.OkOnly, "Error")
        End If

    End Sub

    ''' <summary>
    ''' After a Yes, removes every known plugin from Data whatever the radios show, then re-reads
    ''' the environment so the blue markers return to normal.
    ''' </summary>
    Private Sub Button_Uninstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Uninstall.Click

        If bFlagValid Then
            Dim sMsgResult As MsgBoxResult 'for MsgBox

            sMsgResult = MsgBox("インストール済みのJPBooks、morrowindJPbooksを全て削除します。宜しいですか？", MsgBoxStyle.YesNo, "Uninstall")
            If (sMsgResult = MsgBoxResult.Yes) Then
                '全部削除する
                uninstall_esps()
                get_ob_env()
            Else
                MsgBox("アンインストールをキャンセルしました。", MsgBoxStyle.OkOnly, "Notice")
            End If

        Else
            MsgBox("インストールパス設定がおかしいようです。確認し直してみて下さい。", MsgBoxStyle.OkOnly, "Error")
        End If
    End Sub

    Private Sub Button_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reset.Click
        Radio_JPBooksV.Checked = False
        Radio_JPBooksVS.Checked = False
        Radio_JPBooksOb11.Checked = False
        Radio_Mw.Checked = False
        Radio_MwL.Checked = False
        Radio_MwOb11.Checked = False
        ' Unchecking a Merged radio raises its CheckedChanged handler, which disables the
        ' single-file radios again. The re-enabling below must therefore come after these four
        ' lines.
        Radio_Merged_VM.Checked = False
        Radio_Merged_VML.Checked = False
        Radio_Merged_VSM.Checked = False
        Radio_Merged_VSML.Checked = False

        ' Only the six single-file radios are re-enabled, and only if their source file exists.
        ' The Merged handlers never disable the Merged radios.
        If (bFlagExistJPBooksVanillaEsp) Then
            Radio_JPBooksV.Enabled = True
        End If

        If (bFlagExistJPBooksVanillaSIEsp) Then
            Radio_JPBooksVS.Enabled = True
        End If

        If (bFlagExistJPBooksOb11Esp) Then
            Radio_JPBooksOb11.Enabled = True
        End If

        If (bFlagExistMorrowindJPbooksEsp) Then
            Radio_Mw.Enabled = True
        End If

        If (bFlagExistMorrowindJPbooksLightEsp) Then
            Radio_MwL.Enabled = True
        End If

        If (bFlagExistMorrowindJPbooksOb11Esp) Then
            Radio_MwOb11.Enabled = True
        End If

        ' This is the same reset Button_Install performs before reading the radios, so no earlier
        ' selection stays pending.
        bFlagInstallJPBooksV = False
        bFlagInstallJPBooksVS = False
        bFlagInstallJPBooksOb11 = False
        bFlagInstallMw = False
        bFlagInstallMwL = False
        bFlagInstallMwOb11 = False
        bFlagInstallMergedVM = False
        bFlagInstallMergedVML = False
        bFlagInstallMergedVSM = False
        bFlagInstallMergedVSML = False

    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the form's closing events.
    ''' </summary>
    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        End
    End Sub

    Private Sub Button_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Info.Click
        Dim dialogInfo As New Dialog1
        dialogInfo.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        dialogInfo.Dispose()
    End Sub

    Private Sub TextBox_PathObInstalled_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PathObInstalled.TextChanged

    End Sub

    Private Sub TextBox_Help_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Help.TextChanged

    End Sub

    Private Sub GroupBox_Mw_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_Mw.Enter

    End Sub

    Private Sub GroupBox_JPBooks_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_JPBooks.Enter

    End Sub

    Private Sub GroupBox_Merged_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox_Merged.Enter

    End Sub

    Private Sub Radio_JPBooksV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_JPBooksV.CheckedChanged

    End Sub

    Private Sub Radio_JPBooksVS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_JPBooksVS.CheckedChanged

    End Sub

    Private Sub Radio_JPBooksOb11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_JPBooksOb11.CheckedChanged

    End Sub

    Private Sub Radio_Mw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Mw.CheckedChanged

    End Sub

    Private Sub Radio_MwL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_MwL.CheckedChanged

    End Sub

    Private Sub Radio_MwOb11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_MwOb11.CheckedChanged

    End Sub

    Private Sub Radio_Merged_VM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Merged_VM.CheckedChanged
        ''MergedをCheckした時
        'JPBooksやmorrowindJPbooksは無効に
        Radio_JPBooksV.Enabled = False
        Radio_JPBooksVS.Enabled = False
        Radio_JPBooksOb11.Enabled = False
        Radio_Mw.Enabled = False
        Radio_MwL.Enabled = False
        Radio_MwOb11.Enabled = False

    End Sub

    Private Sub Radio_Merged_VML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Merged_VML.CheckedChanged
        ''MergedをCheckした時
        'JPBooksやmorrowindJPbooksは無効に
        Radio_JPBooksV.Enabled = False
        Radio_JPBooksVS.Enabled = False
        Radio_JPBooksOb11.Enabled = False
        Radio_Mw.Enabled = False
        Radio_MwL.Enabled = False
        Radio_MwOb11.Enabled = False

    End Sub

    Private Sub Radio_Merged_VSM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Merged_VSM.CheckedChanged
        ''MergedをCheckした時
        'JPBooksやmorrowindJPbooksは無効に
        Radio_JPBooksV.Enabled = False
        Radio_JPBooksVS.Enabled = False
        Radio_JPBooksOb11.Enabled = False
        Radio_Mw.Enabled = False
        Radio_MwL.Enabled = False
        Radio_MwOb11.Enabled = False

    End Sub

    Private Sub Radio_Merged_VSML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_Merged_VSML.CheckedChanged
        ''MergedをCheckした時
        'JPBooksやmorrowindJPbooksは無効に
        Radio_JPBooksV.Enabled = False
        Radio_JPBooksVS.Enabled = False
        Radio_JPBooksOb11.Enabled = False
        Radio_Mw.Enabled = False
        Radio_MwL.Enabled = False
        Radio_MwOb11.Enabled = False
    End Sub

    '### Help表示用関連の処理 ###
    Private Sub Button_Path_MouseHover() Handles Button_Path.MouseHover
        ' The hover texts are fixed; only the default text that MouseLeave restores changes with
        ' the environment.
        TextBox_Help.Text = "Oblivion.exe の場所を手動で設定します。Oblivionのインストールパスが自動取得できてない場合に使用します。"
    End Sub
    Private Sub Button_Path_MouseLeave() Handles Button_Path.MouseLeave
        ' sMsgDefaultHelp is Nothing only until get_ob_env first runs, which Form1_Load does
        ' straight away.
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    Private Sub Button_Install_MouseHover() Handles Button_Install.MouseHover
        ' This describes the uninstall-then-install order that Button_Install_Click follows after
        ' its confirmation.
        TextBox_Help.Text = "選択されたファイルをインストールします。" + vbCrLf + "既にJPBooks関連のModが導入されていた場合はまずそれらを全てアンインストールしてから選択ファイルのみインストールするという処理を行います(トラブル回避の為)。"
    End Sub
    Private Sub Button_Install_MouseLeave() Handles Button_Install.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    Private Sub Button_Uninstall_MouseHover() Handles Button_Uninstall.MouseHover
        ' Matches Button_Uninstall_Click, which deletes all ten plugin names from Data without
        ' looking at the radios.
        TextBox_Help.Text = "このインストーラで導入されるファイルを全て削除します。ラジオボタンのチェックの有無は考慮しません。"
    End Sub
    Private Sub Button_Uninstall_MouseLeave() Handles Button_Uninstall.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub
    Private Sub Button_Reset_MouseHover() Handles Button_Reset.MouseHover
        ' Matches Button_Reset_Click, the only code that re-enables the single-file radios after a
        ' Merged choice.
        TextBox_Help.Text = "チェックを全てリセットします。" + vbCrLf + "JPBooks_Merged を選択して JPBooks や morrowindJPbooks が無効化された場合はこれを押せば元に戻ります。"
    End Sub
    Private Sub Button_Reset_MouseLeave() Handles Button_Reset.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    Private Sub Button_Exit_MouseHover() Handles Button_Exit.MouseHover
        ' Matches Button_Exit_Click, which ends the process directly.
        TextBox_Help.Text = "このプログラムを終了します"
    End Sub
    Private Sub Button_Exit_MouseLeave() Handles Button_Exit.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    Private Sub Button_Info_MouseHover() Handles Button_Info.MouseHover
        ' Button_Info_Click shows Dialog1 modally and disposes it afterwards.
        TextBox_Help.Text = "このツールのバージョンを表示します"
    End Sub
    Private Sub Button_Info_MouseLeave() Handles Button_Info.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    Private Sub GroupBox_JPBooks_MouseHover() Handles GroupBox_JPBooks.MouseHover
        ' The headings follow how Button_Install counts these files: the two Vanilla files as 1.2
        ' files and JPBooks_Ob1.1 as a 1.1 file.
        TextBox_Help.Text = "JPBooks は TES4:Oblivion 上に存在する書籍データを日本語のものに置き換えます。書籍名は英語のままです。" + vbCrLf _
        + "書籍名は英語のままです。" + vbCrLf _
        + "ゲーム環境によって3種類のヴァリエーションが存在します。どれか1つを選んで下さい。" + vbCrLf _
        + "JPBooks_Mergedを選択した場合、此方は無効になります。選び直したい場合はリセットボタンを押して下さい。" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.2環境用]" + vbCrLf _
        + "　JPBooks_Vanilla : Vanilla環境用" + vbCrLf _
        + "　JPBooks_Vanilla+SI : Vanilla+SI環境用" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.1環境用]" + vbCrLf _
        + "　JPBooks_Ob1.1"

    End Sub
    Private Sub GroupBox_JPBooks_MouseLeave() Handles GroupBox_JPBooks.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' Same grouping as the JPBooks box: two 1.2 files and one 1.1 file, and none of the three
    ''' counts as needing SI in Button_Install.
    ''' </summary>
    Private Sub GroupBox_Mw_MouseHover() Handles GroupBox_Mw.MouseHover
        TextBox_Help.Text = "morrowindJPbooks はオプションファイルです。" + vbCrLf _
        + "TES4:Oblivion を日本語化するという点に於いては全く不要です。" + vbCrLf _
        + "TES4:Oblivion に存在しない前作 TES3:Morrowind に登場した書籍をゲーム内に追加します。" + vbCrLf _
        + "Kestrelさんが作成したものを改造したものです。" + vbCrLf _
        + "ゲーム環境や好みに合わせて3種類のヴァリエーションが存在します。どれか1つを選んで下さい。" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.2環境用]" + vbCrLf _
        + "　morrowindJPbooks : 通常版" + vbCrLf _
        + "　morrowindJPbooks_light : 軽量版" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.1環境用]" + vbCrLf _
        + "　morrowindJPbooks_Ob1.1"

    End Sub
    Private Sub GroupBox_Mw_MouseLeave() Handles GroupBox_Mw.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' The empty 1.1 entry agrees with Button_Install, which counts every Merged file as a 1.2 file
    ''' and so warns about any of them on 1.1.
    ''' </summary>
    Private Sub GroupBox_Merged_MouseHover() Handles GroupBox_Merged.MouseHover
        TextBox_Help.Text = "JPBooks_Merged は JPBooks と morrowindJPbooks をMerged(一緒にした)ものです。" + vbCrLf _
        + "一緒にする事で導入しなければならないファイルが減るというメリットがあります。" + vbCrLf _
        + "組み合わせによって4種類のヴァリエーションが存在します。好みに合わせて選択してください。" + vbCrLf _
        + "尚、JPBooks_Merged を導入する場合は JPBooks や morrowindJPbooks は不要です。よってそれらの選択が無効化されます。選び直したい場合はリセットボタンを押して下さい。" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.2環境用]" + vbCrLf _
        + "　JPBooks_Merged[V+M] : JPBooks_Vanilla + morrowindJPBooks" + vbCrLf _
        + "　JPBooks_Merged[V+ML] : JPBooks_Vanilla + morrowindJPBooks_light" + vbCrLf _
        + "　JPBooks_Merged[V+S+M] : JPBooks_Vanilla+SI + morrowindJPBooks" + vbCrLf _
        + "　JPBooks_Merged[V+S+ML] : JPBooks_Vanilla+SI + morrowindJPBooks_light" + vbCrLf _
        + vbCrLf _
        + "[Oblivion 1.1環境用]" + vbCrLf _
        + "　無し"

    End Sub
    Private Sub GroupBox_Merged_MouseLeave() Handles GroupBox_Merged.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio on a valid 1.2 install without SI; Button_Install counts it as a
    ''' 1.2 file that does not need SI.
    ''' </summary>
    Private Sub Radio_JPBooksV_MouseHover() Handles Radio_JPBooksV.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla は Vanilla環境に存在する書籍のデータのみを含んでいます。" + vbCrLf _
        + "SI(Shivering Isles) を導入している環境の場合は此方を選んでも問題は有りませんがSI関係の書籍が英語のままになります。" + vbCrLf _
        + "Oblivion 1.2, Vanilla環境での使用を推奨します。"
    End Sub
    Private Sub Radio_JPBooksV_MouseLeave() Handles Radio_JPBooksV.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio on a valid 1.2 install with SI (mask 15). Without SI, choosing
    ''' it triggers the SI warning.
    ''' </summary>
    Private Sub Radio_JPBooksVS_MouseHover() Handles Radio_JPBooksVS.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla＋SI は Vanilla に SI(Shivering Isles) を導入した環境に存在する書籍のデータを含んでいます。" + vbCrLf _
        + "SI を導入してない環境の場合は此方ではなく JPBooks_Vanilla を選んで下さい。" + vbCrLf _
        + "Oblivion 1.2, Vanilla+SI環境での使用を推奨します。"
    End Sub
    Private Sub Radio_JPBooksVS_MouseLeave() Handles Radio_JPBooksVS.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio only when the exe version matches the 1.1 string; on 1.2
    ''' choosing it triggers the 1.1-file warning.
    ''' </summary>
    Private Sub Radio_JPBooksOb11_MouseHover() Handles Radio_JPBooksOb11.MouseHover
        TextBox_Help.Text = "JPBooks_Ob1.1 は Vanilla環境に存在する書籍のデータを含んでいます。" + vbCrLf _
        + "Oblivion 1.1環境を想定して作成されているのが JPBooks_Vanilla との相違点です。"
    End Sub
    Private Sub Radio_JPBooksOb11_MouseLeave() Handles Radio_JPBooksOb11.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio on every valid 1.2 install, with or without SI, in line with the
    ''' text.
    ''' </summary>
    Private Sub Radio_Mw_MouseHover() Handles Radio_Mw.MouseHover
        TextBox_Help.Text = "morrowindJPbooks は TES3:Morrowindに登場した書籍を追加します。" + vbCrLf _
        + "ただ書籍を追加するだけではなく様々な工夫も盛り込んでいます。" + vbCrLf _
        + "特にこだわりが無ければこれを選べば良いでしょう。" + vbCrLf _
        + "Oblivion 1.2環境での使用を推奨します。SI(Shivering Isles)の有無は考慮しなくて良いです。"
    End Sub
    Private Sub Radio_Mw_MouseLeave() Handles Radio_Mw.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' Button_Install counts this as a 1.2 file with no SI need, the same as morrowindJPbooks.
    ''' </summary>
    Private Sub Radio_MwL_MouseHover() Handles Radio_MwL.MouseHover
        TextBox_Help.Text = "morrowindJPbooks_light は morrowindJPbooks から各種工夫を取り除いたものです。" + vbCrLf _
        + "書籍は特定のNPCが販売するだけになります。" + vbCrLf _
        + "Kestrelさん作成のオリジナルにかなり近いですが収録書籍がそれよりもいくらか多いです。" + vbCrLf _
        + "本を読みたいだけの人、変なおまけは不要と考える人は此方で良いでしょう。" + vbCrLf _
        + "Oblivion 1.2環境での使用を推奨します。SI(Shivering Isles)の有無は考慮しなくて良いです。"
    End Sub
    Private Sub Radio_MwL_MouseLeave() Handles Radio_MwL.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' Bolded only on a valid 1.1 install. On 1.2 it adds to iCountOb11 and triggers that warning.
    ''' </summary>
    Private Sub Radio_MwOb11_MouseHover() Handles Radio_MwOb11.MouseHover
        TextBox_Help.Text = "morrowindJPbooks_Ob1.1 は オリジナルの morrowindJPbooks に近いものです。" + vbCrLf _
        + "Kestrelさん作成のオリジナルの不具合を修正しただけのもので、Oblivion 1.1環境での使用を想定して作成しています。" + vbCrLf _
        + "書籍は特定のNPCが販売するだけになります。" + vbCrLf _
        + "Oblivion 1.1環境での使用を推奨します。" + vbCrLf _
        + "Oblivion 1.2環境でも問題は無いと思いますが、収録書籍数が morrowindJPbooks_light に劣る為、あまり意味が有りません。。"
    End Sub
    Private Sub Radio_MwOb11_MouseLeave() Handles Radio_MwOb11.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio on a valid 1.2 install without SI.
    ''' </summary>
    Private Sub Radio_Merged_VM_MouseHover() Handles Radio_Merged_VM.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla + morrowindJPbooks です。" + vbCrLf _
        + "Oblivion 1.2, Vanilla環境での使用を推奨します。"
    End Sub
    Private Sub Radio_Merged_VM_MouseLeave() Handles Radio_Merged_VM.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' Button_Install counts this as a 1.2 file with no SI need.
    ''' </summary>
    Private Sub Radio_Merged_VML_MouseHover() Handles Radio_Merged_VML.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla + morrowindJPbooks_light です。" + vbCrLf _
        + "Oblivion 1.2, Vanilla環境での使用を推奨します。"
    End Sub
    Private Sub Radio_Merged_VML_MouseLeave() Handles Radio_Merged_VML.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' get_ob_env bolds this radio on a valid 1.2 install with SI; without SI, choosing it triggers
    ''' the SI warning.
    ''' </summary>
    Private Sub Radio_Merged_VSM_MouseHover() Handles Radio_Merged_VSM.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla+SI + morrowindJPbooks です。" + vbCrLf _
        + "Oblivion 1.2, Vanilla+SI環境での使用を推奨します。"
    End Sub
    Private Sub Radio_Merged_VSM_MouseLeave() Handles Radio_Merged_VSM.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' Button_Install counts this as both a 1.2 file and an SI file, so a 1.2 install without SI
    ''' triggers the SI warning.
    ''' </summary>
    Private Sub Radio_Merged_VSML_MouseHover() Handles Radio_Merged_VSML.MouseHover
        TextBox_Help.Text = "JPBooks_Vanilla+SI + morrowindJPbooks_light です。" + vbCrLf _
        + "Oblivion 1.2, Vanilla+SI環境での使用を推奨します。"
    End Sub
    Private Sub Radio_Merged_VSML_MouseLeave() Handles Radio_Merged_VSML.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub

    ''' <summary>
    ''' The box shows sPathOblivionDirTarget from get_ob_env, or the request for a manual path when
    ''' no source scored.
    ''' </summary>
    Private Sub TextBox_PathObInstalled_MouseHover() Handles TextBox_PathObInstalled.MouseHover
        TextBox_Help.Text = "このToolが自動的に取得した Oblivion のインストール場所がここに表示されます。" + vbCrLf _
        + "タイトルバー等に設定しなおすよう表示された場合は自動取得失敗か手動設定が間違っています。" + vbCrLf _
        + "その時は設定し直してください。"
    End Sub
    Private Sub TextBox_PathObInstalled_MouseLeave() Handles TextBox_PathObInstalled.MouseLeave
        TextBox_Help.Text = sMsgDefaultHelp
    End Sub


    ':: 独自関数 ::
    '## 独自関数A ## JPBooks関連を表示用に
    Function init_form()
        '各種インストール
        If System.IO.File.Exists(sRPathJPBooksVanillaEsp) Then
            bFlagExistJPBooksVanillaEsp = True
        Else
            bFlagExistJPBooksVanillaEsp = False
            Radio_JPBooksV.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksVanillaSIEsp) Then
            bFlagExistJPBooksVanillaSIEsp = True
        Else
            bFlagExistJPBooksVanillaSIEsp = False
            Radio_JPBooksVS.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksOb11Esp) Then
            bFlagExistJPBooksOb11Esp = True
        Else
            bFlagExistJPBooksOb11Esp = False
            Radio_JPBooksOb11.Enabled = False
        End If

        If System.IO.File.Exists(sRPathMorrowindJPbooksEsp) Then
            bFlagExistMorrowindJPbooksEsp = True
        Else
            bFlagExistMorrowindJPbooksEsp = False
            Radio_Mw.Enabled = False
        End If

        If System.IO.File.Exists(sRPathMorrowindJPbooksLightEsp) Then
            bFlagExistMorrowindJPbooksLightEsp = True
        Else
            bFlagExistMorrowindJPbooksLightEsp = False
            Radio_MwL.Enabled = False
        End If

        If System.IO.File.Exists(sRPathMorrowindJPbooksOb11Esp) Then
            bFlagExistMorrowindJPbooksOb11Esp = True
        Else
            bFlagExistMorrowindJPbooksOb11Esp = False
            Radio_MwOb11.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksMergedVM) Then
            bFlagExistJPBooksMergedVM = True
        Else
            bFlagExistJPBooksMergedVM = False
            ' Merged radios are disabled only here; Button_Reset re-enables only the six
            ' single-file radios.
            Radio_Merged_VM.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksMergedVML) Then
            bFlagExistJPBooksMergedVML = True
        Else
            bFlagExistJPBooksMergedVML = False
            Radio_Merged_VML.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksMergedVSM) Then
            bFlagExistJPBooksMergedVSM = True
        Else
            bFlagExistJPBooksMergedVSM = False
            Radio_Merged_VSM.Enabled = False
        End If

        If System.IO.File.Exists(sRPathJPBooksMergedVSML) Then
            bFlagExistJPBooksMergedVSML = True
        Else
            bFlagExistJPBooksMergedVSML = False
            Radio_Merged_VSML.Enabled = False
        End If

        'Radioのtext設定
        Radio_JPBooksV.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksVanilla, "\.esp", "")
        Radio_JPBooksVS.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksVanillaSI, "\.esp", "")
        Radio_JPBooksOb11.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksOb11, "\.esp", "")

        Radio_Mw.Text = System.Text.RegularExpressions.Regex.Replace(sNameMorrowindJPbooks, "\.esp", "")
        Radio_MwL.Text = System.Text.RegularExpressions.Regex.Replace(sNameMorrowindJPbooksLight, "\.esp", "")
        Radio_MwOb11.Text = System.Text.RegularExpressions.Regex.Replace(sNameMorrowindJPbooksOb11, "\.esp", "")

        Radio_Merged_VM.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksMergedVM, "\.esp", "")
        Radio_Merged_VML.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksMergedVML, "\.esp", "")
        Radio_Merged_VSM.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksMergedVSM, "\.esp", "")
        Radio_Merged_VSML.Text = System.Text.RegularExpressions.Regex.Replace(sNameJPBooksMergedVSML, "\.esp", "")

        ' Returns 1 in every case, and the caller ignores it.
        Return 1
    End Function

    '## 独自関数B ## Oblivionの環境を取得
    Function get_ob_env()

        ' Each ends up as a check_path mask from 0 to 15, where 0 means the source was not tried
        ' or nothing was found.
        Dim iFlagRegistory, iFlagManual, iFlagTarget As Integer
        Dim sFontFamily As System.Drawing.FontFamily

        iFlagRegistory = 0
        iFlagManual = 0
        iFlagTarget = 0

        '各パスを取得
        'get from Registory
        Try 'レジストリ取得
            ' GetValue gives Nothing when the key or value is missing, which skips the registry
            ' branch below. An exception only shows a warning, and a manual path can still be
            ' used.
            sPathOblivionDirRegistory = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bethesda Softworks\Oblivion", "Installed Path", Nothing)
        Catch ex As Exception
            ' The warning appears on every get_ob_env call that hits an exception, including the
            ' ones after install and uninstall.
            MsgBox("レジストリの値が取得できません。" + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "Warning")
            '有れば続行。あとは"その他の参照"かうまくいってればManual入力で対応
        Finally
        End Try

        If (sPathOblivionDirRegistory IsNot Nothing) Then
            ' Paths are built by plain concatenation, so the registry value must already end with
            ' a backslash; none is added here.
            sPathOblivionExeRegistory = sPathOblivionDirRegistory + "Oblivion.exe"
            sPathVanillaEsmRegistory = sPathOblivionDirRegistory + "Data\Oblivion.esm"
            sPathSIespRegistory = sPathOblivionDirRegistory + "Data\DLCShiveringIsles.esp"

            ' Runs only when the registry gave a value; otherwise iFlagRegistory stays 0 and the
            ' registry can't be chosen.
            iFlagRegistory = check_path(sPathOblivionDirRegistory, sPathOblivionExeRegistory, sPathVanillaEsmRegistory, sPathSIespRegistory)
        End If

        'get from Manual("..\" があっても無くても対応)
        If (sPathOblivionExeManual IsNot Nothing) Then
            ' Strips the file name and keeps the trailing backslash. For example,
            ' C:\Games\Oblivion\Oblivion.exe gives C:\Games\Oblivion\. The match ignores case
            ' and removes every occurrence in the path.
            sPathOblivionDirManual = System.Text.RegularExpressions.Regex.Replace(sPathOblivionExeManual, "Oblivion\.exe", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            sPathSIespManual = sPathOblivionDirManual + "Data\DLCShiveringIsles.esp"
            sPathVanillaEsmManual = sPathOblivionDirManual + "Data\Oblivion.esm"

            ' Runs only after a file was picked with Button_Path; until then iFlagManual stays 0.
            iFlagManual = check_path(sPathOblivionDirManual, sPathOblivionExeManual, sPathVanillaEsmManual, sPathSIespManual)
        End If

        '固定

        If (iFlagManual <> 0) Then
            ' The manual source wins whenever it scores anything, even below the registry. For
            ' example, a manual mask of 3 (no esm) beats a registry mask of 15 and leaves
            ' bFlagValid False.
            sPathOblivionDirTarget = sPathOblivionDirManual
            sPathOblivionExeTarget = sPathOblivionExeManual
            sPathVanillaEsmTarget = sPathVanillaEsmManual
            sPathSIespTarget = sPathSIespManual
            iFlagTarget = iFlagManual
        ElseIf (iFlagRegistory <> 0) Then
            ' Used only when the manual mask is 0; a registry mask of 7 chosen here makes the
            ' install valid.
            sPathOblivionDirTarget = sPathOblivionDirRegistory
            sPathOblivionExeTarget = sPathOblivionExeRegistory
            sPathVanillaEsmTarget = sPathVanillaEsmRegistory
            sPathSIespTarget = sPathSIespRegistory
            iFlagTarget = iFlagRegistory
        Else
            ' Neither source passed any check, so every target path is cleared and bFlagValid ends
            ' up False below.
            sPathOblivionDirTarget = Nothing
            sPathOblivionExeTarget = Nothing
            sPathVanillaEsmTarget = Nothing
            sPathSIespTarget = Nothing
            iFlagTarget = 0
        End If

        'バージョン解析
        If (iFlagTarget >= 3) Then
            ' Any mask from 3 up runs this. If the exe is missing or unreadable, GetVersionInfo
            ' throws, the Catch only shows a warning, and sVerOblivion keeps its earlier value.
            Try
                Dim info As System.Diagnostics.FileVersionInfo =
                System.Diagnostics.FileVersionInfo.GetVersionInfo(sPathOblivionExeTarget)

                ' FileVersion is the version text from the exe's version resource, and it is
                ' compared below as a plain string.
                sVerOblivion = info.FileVersion
            Catch ex As Exception
                MsgBox("Oblivion.exeから情報を取得できません。" + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "Warning")
                '有れば続行。あとは"その他の参照"かうまくいってればManual入力で対応
            Finally
            End Try
        End If

        ' The exe's file version must match one of these strings exactly. Any other build, or no
        ' version at all, maps to 0, and Button_Install then warns that the environment can't be
        ' analysed.
        If (sVerOblivion = "1.2.0416") Then
            iFlagObVer = 2
        ElseIf (sVerOblivion = "1.1.511") Then
            iFlagObVer = 1
        Else
            iFlagObVer = 0
        End If

        ' Any mask of 7 or more counts as a usable install; 7 is directory, exe and esm together.
        ' Install and uninstall refuse to run while bFlagValid is False.
        If (iFlagTarget >= 7) Then
            bFlagValid = True
        Else
            bFlagValid = False
        End If

        ' SI is reported only when all four checks pass, which is mask 15.
        If (iFlagTarget = 15) Then
            bFlagSI = True
        Else
            bFlagSI = False
        End If

        ' The environment text is built only for a valid path; otherwise the title asks the user
        ' to set the path again.
        If (bFlagValid) Then
            ' A valid install with iFlagObVer 0 is still valid here; it is only labelled as an
            ' unrecommended version.
            If (iFlagObVer = 2) Then
                sMsgEnvOb = "Oblivion 1.2"
            ElseIf (iFlagObVer = 1) Then
                sMsgEnvOb = "Oblivion 1.1"
            Else
                sMsgEnvOb = "非推奨のバージョン"
            End If

            If (bFlagSI) Then
                sMsgEnvBasic = "Vanilla+SI"
            Else
                sMsgEnvBasic = "Vanilla"
            End If

            ' Example: iFlagObVer 2 with mask 15 gives "Oblivion 1.2, Vanilla+SI".
            sMsgEnvTotal = sMsgEnvOb + ", " + sMsgEnvBasic
        Else
            sMsgEnvOb = Nothing
            sMsgEnvBasic = Nothing
            sMsgEnvTotal = "指定されたパスは正しくないようです。指定し直して下さい。"
        End If

        '推奨環境であればラジオボタンの項目を太字にする
        sFontFamily = New System.Drawing.FontFamily("MS UI Gothic")

        ' Every radio gets the same family at 9 points, so only the style changes, and new Font
        ' objects are assigned on each call.
        If (bFlagValid) Then
            If (iFlagObVer = 2) Then
                If (bFlagSI) Then
                    ' 1.2 with SI bolds Vanilla+SI, morrowindJPbooks and Merged V+S+M. The other
                    ' radios set here go back to regular, so bold left from an earlier environment
                    ' is undone.
                    Radio_JPBooksVS.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_Mw.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_Merged_VSM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_JPBooksV.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_JPBooksOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_MwOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_Merged_VM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Else
                    ' 1.2 without SI bolds the Vanilla counterparts instead and sets the
                    ' SI-specific radios back to regular.
                    Radio_JPBooksV.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_Mw.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_Merged_VM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                    Radio_JPBooksVS.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_JPBooksOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_MwOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                    Radio_Merged_VSM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                End If
            ElseIf (iFlagObVer = 1) And (bFlagValid) Then
                ' 1.1 bolds only the two Ob1.1 radios; the 1.2 radios listed next are set to
                ' regular.
                Radio_JPBooksOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)
                Radio_MwOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Bold)

                Radio_JPBooksV.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Radio_JPBooksVS.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Radio_Mw.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Radio_MwL.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Radio_Merged_VM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
                Radio_Merged_VSM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            End If
        Else
            ' With no valid path, every radio listed here goes back to regular, so no
            ' recommendation is shown.
            Radio_JPBooksV.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_JPBooksVS.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_JPBooksOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_Mw.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_MwL.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_MwOb11.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_Merged_VM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
            Radio_Merged_VSM.Font = New System.Drawing.Font(sFontFamily, 9.0!, System.Drawing.FontStyle.Regular)
        End If

        'インストール済みのファイルがあれば青で表示
        Dim sPathDirClean As String = Nothing
        Dim sPathDirClean_file As String = Nothing
        ' In VB, Nothing plus a string gives the string alone. With no target this is just "Data",
        ' resolved against the working directory.
        sPathDirClean = sPathOblivionDirTarget + "Data"
        sPathDirClean_file = Nothing

        '## JPBooks_Vanilla
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksVanilla
        ' Blue marks a plugin that is already present in Data; every other radio gets the normal
        ' text colour.
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_JPBooksV.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_JPBooksV.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Vanilla_SI
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksVanillaSI
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_JPBooksVS.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_JPBooksVS.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Ob1.1
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksOb11
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_JPBooksOb11.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_JPBooksOb11.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## morrowindJPbooks
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooks
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_Mw.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_Mw.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## morrowindJPbooks_light
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooksLight
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_MwL.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_MwL.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## morrowindJPbooks_Ob1.1
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooksOb11
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_MwOb11.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_MwOb11.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Merged[V+M]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVM
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_Merged_VM.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_Merged_VM.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Merged[V+ML]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVML
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_Merged_VML.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_Merged_VML.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Merged[V+S+M]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVSM
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_Merged_VSM.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_Merged_VSM.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        '## JPBooks_Merged[V+S+ML]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVSML
        If System.IO.File.Exists(sPathDirClean_file) Then
            Radio_Merged_VSML.ForeColor = System.Drawing.Color.Blue
        Else
            Radio_Merged_VSML.ForeColor = System.Drawing.SystemColors.WindowText
        End If

        ' The title shows this tool's version and the environment summary, or a request to set the
        ' path again.
        Me.Text = "JPBooks Installer (" + sVerThis + ")" + "  " + "あなたの環境：" + sMsgEnvTotal

        ' Every MouseLeave handler restores this text, and it is rebuilt here so it shows the
        ' current environment and exe version.
        sMsgDefaultHelp = "ボタンやラジオボックスにカーソルを合わせるとここにその説明が表示されます。" + vbCrLf _
        + "自動改行されて見難い時はこのツールを最大化してみて下さい。" + vbCrLf _
        + "あなたの環境に推奨されるものは太字で表示されます。" + vbCrLf _
        + "同じカテゴリの物を複数入れる必要は有りません。" + vbCrLf _
        + "また、JPBooks_Merged カテゴリのものを入れた場合、JPBooks や morrowindJPbooks は不要になります" + vbCrLf + vbCrLf _
        + "[あなたのOblivion環境]" + vbCrLf _
        + "　Oblivion環境：" + sMsgEnvTotal + vbCrLf _
        + "　exeのバージョン：" + sVerOblivion

        ' Shows the chosen directory, or asks for a manual path when neither source passed any
        ' check.
        If (sPathOblivionDirTarget IsNot Nothing) Then
            TextBox_PathObInstalled.Text = sPathOblivionDirTarget
        Else
            'Error処理
            TextBox_PathObInstalled.Text = "Oblivion.exeの場所を手動で指定して下さい"
        End If

        'ヘルプ欄に既定の説明を表示
        TextBox_Help.Text = sMsgDefaultHelp

        ' Returns 1 in every case, and every caller ignores it.
        Return 1
    End Function

    '## 独自関数C ## JPBooks環境をインストール
    Function install_esps()

        ' esp_copy_moto holds the relative source path and esp_copy_saki the destination in Data;
        ' both are reused for each file.
        Dim esp_copy_moto As String = Nothing
        Dim esp_copy_saki As String = Nothing
        Dim sPathDirClean As String = Nothing

        ' Appended straight onto the target directory, which ends with a backslash. For example,
        ' C:\Games\Oblivion\ gives C:\Games\Oblivion\Data.
        sPathDirClean = sPathOblivionDirTarget + "Data"

        '## JPBooks_Vanilla
        If (bFlagInstallJPBooksV) Then
            ' Source paths are relative, so they resolve against the current working directory.
            ' CopyFile is told to overwrite an existing target.
            esp_copy_moto = sRPathJPBooksVanillaEsp
            ' Example: target C:\Games\Oblivion\ gives the destination
            ' C:\Games\Oblivion\Data\JPBooks_Vanilla.esp.
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksVanilla
            ' If the source is missing or Data can't be written, CopyFile throws. Nothing here
            ' catches the exception, so it leaves install_esps before the later files are copied
            ' and the flags are cleared.
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Vanilla+SI
        If (bFlagInstallJPBooksVS) Then
            esp_copy_moto = sRPathJPBooksVanillaSIEsp
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksVanillaSI
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Ob1.1
        If (bFlagInstallJPBooksOb11) Then
            esp_copy_moto = sRPathJPBooksOb11Esp
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksOb11
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## morrowindJPbooks
        If (bFlagInstallMw) Then
            esp_copy_moto = sRPathMorrowindJPbooksEsp
            esp_copy_saki = sPathDirClean + "\" + sNameMorrowindJPbooks
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## morrowindJPbooks_light
        If (bFlagInstallMwL) Then
            esp_copy_moto = sRPathMorrowindJPbooksLightEsp
            esp_copy_saki = sPathDirClean + "\" + sNameMorrowindJPbooksLight
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## morrowindJPbooks_Ob1.1
        If (bFlagInstallMwOb11) Then
            esp_copy_moto = sRPathMorrowindJPbooksOb11Esp
            esp_copy_saki = sPathDirClean + "\" + sNameMorrowindJPbooksOb11
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Merged[V+M]
        If (bFlagInstallMergedVM) Then
            ' A Merged copy needs no matching single-file flags. The Merged handlers disable those
            ' radios, so Button_Install leaves their flags False.
            esp_copy_moto = sRPathJPBooksMergedVM
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksMergedVM
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Merged[V+ML]
        If (bFlagInstallMergedVML) Then
            esp_copy_moto = sRPathJPBooksMergedVML
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksMergedVML
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Merged[V+S+M]
        If (bFlagInstallMergedVSM) Then
            esp_copy_moto = sRPathJPBooksMergedVSM
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksMergedVSM
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        '## JPBooks_Merged[V+S+ML]
        If (bFlagInstallMergedVSML) Then
            esp_copy_moto = sRPathJPBooksMergedVSML
            esp_copy_saki = sPathDirClean + "\" + sNameJPBooksMergedVSML
            My.Computer.FileSystem.CopyFile(esp_copy_moto, esp_copy_saki, True)
        End If

        ' Flags are cleared after copying so a later run copies only what is selected at that
        ' time.
        bFlagInstallJPBooksV = False
        bFlagInstallJPBooksVS = False
        bFlagInstallJPBooksOb11 = False
        bFlagInstallMw = False
        bFlagInstallMwL = False
        bFlagInstallMwOb11 = False
        bFlagInstallMergedVM = False
        bFlagInstallMergedVML = False
        bFlagInstallMergedVSM = False
        bFlagInstallMergedVSML = False

        Return 1
    End Function

    '## 独自関数D ## JPBooks Envを削除
    Function uninstall_esps()
        Dim sPathDirClean As String = Nothing
        Dim sPathDirClean_file As String = Nothing

        ' Only the ten known plugin names are removed; other files in Data are left alone.
        sPathDirClean = sPathOblivionDirTarget + "Data"

        '## JPBooks_Vanilla
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksVanilla
        ' The existence check keeps DeleteFile from throwing on a file that was never installed.
        If System.IO.File.Exists(sPathDirClean_file) Then
            ' DeleteFile with just a path deletes the file permanently rather than sending it to
            ' the recycle bin.
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Vanilla_SI
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksVanillaSI
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Ob1.1
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksOb11
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## morrowindJPbooks
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooks
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## morrowindJPbooks_light
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooksLight
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## morrowindJPbooks_Ob1.1
        sPathDirClean_file = sPathDirClean + "\" + sNameMorrowindJPbooksOb11
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Merged[V+M]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVM
        ' Merged files are removed as well, so a switch from a Merged variant to single files
        ' leaves no overlapping plugins in Data.
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Merged[V+ML]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVML
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Merged[V+S+M]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVSM
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        '## JPBooks_Merged[V+S+ML]
        sPathDirClean_file = sPathDirClean + "\" + sNameJPBooksMergedVSML
        If System.IO.File.Exists(sPathDirClean_file) Then
            My.Computer.FileSystem.DeleteFile(sPathDirClean_file)
        End If

        Return 1

    End Function

    '## 独自関数E ## JPBooksの必要環境があるかどうか返す
    Function check_path(ByVal pInstallDir As String, ByVal pOblivionExe As String, ByVal pOblibionEsm As String, ByVal pSIEsp As String)
        ' Builds a bit mask of what exists: 1 the install directory, 2 Oblivion.exe, 4
        ' Oblivion.esm, 8 the Shivering Isles plugin. The checks are independent, so the result is
        ' their sum. For example, a game with SI gives 1+2+4+8 = 15, and without SI it gives 7.
        Dim iFlagResult As Integer = 0

        ' Exists returns False for Nothing or an empty path, so a missing path just leaves its bit
        ' unset.
        If (System.IO.Directory.Exists(pInstallDir)) Then
            iFlagResult = iFlagResult + 1
        End If

        If (System.IO.File.Exists(pOblivionExe)) Then
            iFlagResult = iFlagResult + 2
        End If

        If (System.IO.File.Exists(pOblibionEsm)) Then
            iFlagResult = iFlagResult + 4
        End If

        ' An SI plugin alone still gives a nonzero mask such as 8 or 9, so get_ob_env can choose
        ' that source even though it then fails the 7-or-more validity test.
        If (System.IO.File.Exists(pSIEsp)) Then
            iFlagResult = iFlagResult + 8
        End If

        Return iFlagResult

    End Function

End Class
