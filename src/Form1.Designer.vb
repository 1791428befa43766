<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button_Install = New System.Windows.Forms.Button()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Label_Path = New System.Windows.Forms.Label()
        Me.Radio_JPBooksV = New System.Windows.Forms.RadioButton()
        Me.Radio_JPBooksVS = New System.Windows.Forms.RadioButton()
        Me.Radio_Mw = New System.Windows.Forms.RadioButton()
        Me.Radio_MwL = New System.Windows.Forms.RadioButton()
        Me.Radio_Merged_VM = New System.Windows.Forms.RadioButton()
        Me.Radio_Merged_VML = New System.Windows.Forms.RadioButton()
        Me.Radio_Merged_VSM = New System.Windows.Forms.RadioButton()
        Me.GroupBox_JPBooks = New System.Windows.Forms.GroupBox()
        Me.Radio_JPBooksOb11 = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Mw = New System.Windows.Forms.GroupBox()
        Me.Radio_MwOb11 = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Merged = New System.Windows.Forms.GroupBox()
        Me.Radio_Merged_VSML = New System.Windows.Forms.RadioButton()
        Me.Label_Select = New System.Windows.Forms.Label()
        Me.TextBox_PathObInstalled = New System.Windows.Forms.TextBox()
        Me.Button_Path = New System.Windows.Forms.Button()
        Me.TextBox_Help = New System.Windows.Forms.TextBox()
        Me.Button_Reset = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_Buttons = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Uninstall = New System.Windows.Forms.Button()
        Me.Button_Info = New System.Windows.Forms.Button()
        Me.GroupBox_JPBooks.SuspendLayout()
        Me.GroupBox_Mw.SuspendLayout()
        Me.GroupBox_Merged.SuspendLayout()
        Me.TableLayoutPanel_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Install
        '
        Me.Button_Install.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Install.Location = New System.Drawing.Point(10, 10)
        Me.Button_Install.Margin = New System.Windows.Forms.Padding(10)
        Me.Button_Install.Name = "Button_Install"
        Me.Button_Install.Size = New System.Drawing.Size(90, 37)
        Me.Button_Install.TabIndex = 5
        Me.Button_Install.Text = "インストール"
        Me.Button_Install.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Exit.Location = New System.Drawing.Point(120, 67)
        Me.Button_Exit.Margin = New System.Windows.Forms.Padding(10)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(90, 38)
        Me.Button_Exit.TabIndex = 8
        Me.Button_Exit.Text = "終了"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'Label_Path
        '
        Me.Label_Path.AutoSize = True
        Me.Label_Path.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Path.Location = New System.Drawing.Point(20, 25)
        Me.Label_Path.Name = "Label_Path"
        Me.Label_Path.Size = New System.Drawing.Size(452, 12)
        Me.Label_Path.TabIndex = 2
        Me.Label_Path.Text = "Oblivion のインストールパス(自動取得)。失敗している場合は手動で設定して下さい。"
        '
        'Radio_JPBooksV
        '
        Me.Radio_JPBooksV.AutoSize = True
        Me.Radio_JPBooksV.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_JPBooksV.Location = New System.Drawing.Point(20, 25)
        Me.Radio_JPBooksV.Name = "Radio_JPBooksV"
        Me.Radio_JPBooksV.Size = New System.Drawing.Size(108, 16)
        Me.Radio_JPBooksV.TabIndex = 1
        Me.Radio_JPBooksV.Text = "JPBooks_Vanilla"
        Me.Radio_JPBooksV.UseVisualStyleBackColor = True
        '
        'Radio_JPBooksVS
        '
        Me.Radio_JPBooksVS.AutoSize = True
        Me.Radio_JPBooksVS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_JPBooksVS.Location = New System.Drawing.Point(20, 50)
        Me.Radio_JPBooksVS.Name = "Radio_JPBooksVS"
        Me.Radio_JPBooksVS.Size = New System.Drawing.Size(124, 16)
        Me.Radio_JPBooksVS.TabIndex = 2
        Me.Radio_JPBooksVS.Text = "JPBooks_Vanilla+SI"
        Me.Radio_JPBooksVS.UseVisualStyleBackColor = True
        '
        'Radio_Mw
        '
        Me.Radio_Mw.AutoSize = True
        Me.Radio_Mw.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_Mw.Location = New System.Drawing.Point(20, 25)
        Me.Radio_Mw.Name = "Radio_Mw"
        Me.Radio_Mw.Size = New System.Drawing.Size(119, 16)
        Me.Radio_Mw.TabIndex = 1
        Me.Radio_Mw.TabStop = True
        Me.Radio_Mw.Text = "morrowindJPbooks"
        Me.Radio_Mw.UseVisualStyleBackColor = True
        '
        'Radio_MwL
        '
        Me.Radio_MwL.AutoSize = True
        Me.Radio_MwL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_MwL.Location = New System.Drawing.Point(20, 50)
        Me.Radio_MwL.Name = "Radio_MwL"
        Me.Radio_MwL.Size = New System.Drawing.Size(145, 16)
        Me.Radio_MwL.TabIndex = 2
        Me.Radio_MwL.TabStop = True
        Me.Radio_MwL.Text = "morrowindJPbooks_light"
        Me.Radio_MwL.UseVisualStyleBackColor = True
        '
        'Radio_Merged_VM
        '
        Me.Radio_Merged_VM.AutoSize = True
        Me.Radio_Merged_VM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_Merged_VM.Location = New System.Drawing.Point(20, 25)
        Me.Radio_Merged_VM.Name = "Radio_Merged_VM"
        Me.Radio_Merged_VM.Size = New System.Drawing.Size(141, 16)
        Me.Radio_Merged_VM.TabIndex = 1
        Me.Radio_Merged_VM.TabStop = True
        Me.Radio_Merged_VM.Text = "JPBooks_Merged[V+M]"
        Me.Radio_Merged_VM.UseVisualStyleBackColor = True
        '
        'Radio_Merged_VML
        '
        Me.Radio_Merged_VML.AutoSize = True
        Me.Radio_Merged_VML.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_Merged_VML.Location = New System.Drawing.Point(20, 50)
        Me.Radio_Merged_VML.Name = "Radio_Merged_VML"
        Me.Radio_Merged_VML.Size = New System.Drawing.Size(147, 16)
        Me.Radio_Merged_VML.TabIndex = 2
        Me.Radio_Merged_VML.TabStop = True
        Me.Radio_Merged_VML.Text = "JPBooks_Merged[V+ML]"
        Me.Radio_Merged_VML.UseVisualStyleBackColor = True
        '
        'Radio_Merged_VSM
        '
        Me.Radio_Merged_VSM.AutoSize = True
        Me.Radio_Merged_VSM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_Merged_VSM.Location = New System.Drawing.Point(20, 75)
        Me.Radio_Merged_VSM.Name = "Radio_Merged_VSM"
        Me.Radio_Merged_VSM.Size = New System.Drawing.Size(154, 16)
        Me.Radio_Merged_VSM.TabIndex = 3
        Me.Radio_Merged_VSM.TabStop = True
        Me.Radio_Merged_VSM.Text = "JPBooks_Merged[V+S+M]"
        Me.Radio_Merged_VSM.UseVisualStyleBackColor = True
        '
        'GroupBox_JPBooks
        '
        Me.GroupBox_JPBooks.Controls.Add(Me.Radio_JPBooksOb11)
        Me.GroupBox_JPBooks.Controls.Add(Me.Radio_JPBooksV)
        Me.GroupBox_JPBooks.Controls.Add(Me.Radio_JPBooksVS)
        Me.GroupBox_JPBooks.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox_JPBooks.Location = New System.Drawing.Point(30, 120)
        Me.GroupBox_JPBooks.Name = "GroupBox_JPBooks"
        Me.GroupBox_JPBooks.Size = New System.Drawing.Size(220, 104)
        Me.GroupBox_JPBooks.TabIndex = 2
        Me.GroupBox_JPBooks.TabStop = False
        Me.GroupBox_JPBooks.Text = "JPBooks"
        '
        'Radio_JPBooksOb11
        '
        Me.Radio_JPBooksOb11.AutoSize = True
        Me.Radio_JPBooksOb11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_JPBooksOb11.Location = New System.Drawing.Point(20, 75)
        Me.Radio_JPBooksOb11.Name = "Radio_JPBooksOb11"
        Me.Radio_JPBooksOb11.Size = New System.Drawing.Size(101, 16)
        Me.Radio_JPBooksOb11.TabIndex = 3
        Me.Radio_JPBooksOb11.Text = "JPBooks_Ob1.1"
        Me.Radio_JPBooksOb11.UseVisualStyleBackColor = True
        '
        'GroupBox_Mw
        '
        Me.GroupBox_Mw.Controls.Add(Me.Radio_MwOb11)
        Me.GroupBox_Mw.Controls.Add(Me.Radio_Mw)
        Me.GroupBox_Mw.Controls.Add(Me.Radio_MwL)
        Me.GroupBox_Mw.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox_Mw.Location = New System.Drawing.Point(30, 235)
        Me.GroupBox_Mw.Name = "GroupBox_Mw"
        Me.GroupBox_Mw.Size = New System.Drawing.Size(220, 104)
        Me.GroupBox_Mw.TabIndex = 3
        Me.GroupBox_Mw.TabStop = False
        Me.GroupBox_Mw.Text = "morrowindJPbooks"
        '
        'Radio_MwOb11
        '
        Me.Radio_MwOb11.AutoSize = True
        Me.Radio_MwOb11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_MwOb11.Location = New System.Drawing.Point(20, 75)
        Me.Radio_MwOb11.Name = "Radio_MwOb11"
        Me.Radio_MwOb11.Size = New System.Drawing.Size(151, 16)
        Me.Radio_MwOb11.TabIndex = 3
        Me.Radio_MwOb11.TabStop = True
        Me.Radio_MwOb11.Text = "morrowindJPbooks_Ob1.1"
        Me.Radio_MwOb11.UseVisualStyleBackColor = True
        '
        'GroupBox_Merged
        '
        Me.GroupBox_Merged.Controls.Add(Me.Radio_Merged_VSML)
        Me.GroupBox_Merged.Controls.Add(Me.Radio_Merged_VM)
        Me.GroupBox_Merged.Controls.Add(Me.Radio_Merged_VML)
        Me.GroupBox_Merged.Controls.Add(Me.Radio_Merged_VSM)
        Me.GroupBox_Merged.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox_Merged.Location = New System.Drawing.Point(265, 120)
        Me.GroupBox_Merged.Name = "GroupBox_Merged"
        Me.GroupBox_Merged.Size = New System.Drawing.Size(231, 129)
        Me.GroupBox_Merged.TabIndex = 4
        Me.GroupBox_Merged.TabStop = False
        Me.GroupBox_Merged.Text = "JPBooks_Merged"
        '
        'Radio_Merged_VSML
        '
        Me.Radio_Merged_VSML.AutoSize = True
        Me.Radio_Merged_VSML.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio_Merged_VSML.Location = New System.Drawing.Point(20, 100)
        Me.Radio_Merged_VSML.Name = "Radio_Merged_VSML"
        Me.Radio_Merged_VSML.Size = New System.Drawing.Size(160, 16)
        Me.Radio_Merged_VSML.TabIndex = 4
        Me.Radio_Merged_VSML.TabStop = True
        Me.Radio_Merged_VSML.Text = "JPBooks_Merged[V+S+ML]"
        Me.Radio_Merged_VSML.UseVisualStyleBackColor = True
        '
        'Label_Select
        '
        Me.Label_Select.AutoSize = True
        Me.Label_Select.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Select.Location = New System.Drawing.Point(20, 95)
        Me.Label_Select.Name = "Label_Select"
        Me.Label_Select.Size = New System.Drawing.Size(571, 12)
        Me.Label_Select.TabIndex = 13
        Me.Label_Select.Text = "導入したい物を選んで下さい。推奨ファイルは太字、導入済みは青色、選択できないのは無効化されています。"
        '
        'TextBox_PathObInstalled
        '
        Me.TextBox_PathObInstalled.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_PathObInstalled.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_PathObInstalled.Location = New System.Drawing.Point(30, 50)
        Me.TextBox_PathObInstalled.Name = "TextBox_PathObInstalled"
        Me.TextBox_PathObInstalled.ReadOnly = True
        Me.TextBox_PathObInstalled.Size = New System.Drawing.Size(656, 20)
        Me.TextBox_PathObInstalled.TabIndex = 9
        '
        'Button_Path
        '
        Me.Button_Path.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Path.Location = New System.Drawing.Point(688, 50)
        Me.Button_Path.Name = "Button_Path"
        Me.Button_Path.Size = New System.Drawing.Size(82, 23)
        Me.Button_Path.TabIndex = 1
        Me.Button_Path.Text = "参照(&O)"
        Me.Button_Path.UseVisualStyleBackColor = True
        '
        'TextBox_Help
        '
        Me.TextBox_Help.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Help.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Help.Location = New System.Drawing.Point(510, 125)
        Me.TextBox_Help.Multiline = True
        Me.TextBox_Help.Name = "TextBox_Help"
        Me.TextBox_Help.ReadOnly = True
        Me.TextBox_Help.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Help.Size = New System.Drawing.Size(270, 250)
        Me.TextBox_Help.TabIndex = 17
        Me.TextBox_Help.TabStop = False
        Me.TextBox_Help.Text = "ボタンやチェックボックスにカーソルを合わせるとここにその説明が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "自動改行されて見難い時はこのToolを最大化してみて下さい。"
        '
        'Button_Reset
        '
        Me.Button_Reset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Reset.Location = New System.Drawing.Point(120, 10)
        Me.Button_Reset.Margin = New System.Windows.Forms.Padding(10)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(90, 37)
        Me.Button_Reset.TabIndex = 7
        Me.Button_Reset.Text = "リセット"
        Me.Button_Reset.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Buttons
        '
        Me.TableLayoutPanel_Buttons.ColumnCount = 2
        Me.TableLayoutPanel_Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Buttons.Controls.Add(Me.Button_Exit, 1, 1)
        Me.TableLayoutPanel_Buttons.Controls.Add(Me.Button_Uninstall, 0, 1)
        Me.TableLayoutPanel_Buttons.Controls.Add(Me.Button_Install, 0, 0)
        Me.TableLayoutPanel_Buttons.Controls.Add(Me.Button_Reset, 1, 0)
        Me.TableLayoutPanel_Buttons.Location = New System.Drawing.Point(265, 270)
        Me.TableLayoutPanel_Buttons.Name = "TableLayoutPanel_Buttons"
        Me.TableLayoutPanel_Buttons.RowCount = 2
        Me.TableLayoutPanel_Buttons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Buttons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Buttons.Size = New System.Drawing.Size(220, 115)
        Me.TableLayoutPanel_Buttons.TabIndex = 21
        '
        'Button_Uninstall
        '
        Me.Button_Uninstall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Uninstall.Location = New System.Drawing.Point(10, 67)
        Me.Button_Uninstall.Margin = New System.Windows.Forms.Padding(10)
        Me.Button_Uninstall.Name = "Button_Uninstall"
        Me.Button_Uninstall.Size = New System.Drawing.Size(90, 38)
        Me.Button_Uninstall.TabIndex = 6
        Me.Button_Uninstall.Text = "アンインストール"
        Me.Button_Uninstall.UseVisualStyleBackColor = True
        '
        'Button_Info
        '
        Me.Button_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Info.Image = CType(resources.GetObject("Button_Info.Image"), System.Drawing.Image)
        Me.Button_Info.Location = New System.Drawing.Point(752, 12)
        Me.Button_Info.Name = "Button_Info"
        Me.Button_Info.Size = New System.Drawing.Size(19, 19)
        Me.Button_Info.TabIndex = 22
        Me.Button_Info.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 403)
        Me.Controls.Add(Me.Button_Info)
        Me.Controls.Add(Me.TableLayoutPanel_Buttons)
        Me.Controls.Add(Me.TextBox_Help)
        Me.Controls.Add(Me.Button_Path)
        Me.Controls.Add(Me.TextBox_PathObInstalled)
        Me.Controls.Add(Me.Label_Select)
        Me.Controls.Add(Me.GroupBox_Merged)
        Me.Controls.Add(Me.GroupBox_Mw)
        Me.Controls.Add(Me.GroupBox_JPBooks)
        Me.Controls.Add(Me.Label_Path)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.GroupBox_JPBooks.ResumeLayout(False)
        Me.GroupBox_JPBooks.PerformLayout()
        Me.GroupBox_Mw.ResumeLayout(False)
        Me.GroupBox_Mw.PerformLayout()
        Me.GroupBox_Merged.ResumeLayout(False)
        Me.GroupBox_Merged.PerformLayout()
        Me.TableLayoutPanel_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Install As System.Windows.Forms.Button
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Label_Path As System.Windows.Forms.Label
    Friend WithEvents Radio_JPBooksV As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_JPBooksVS As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Mw As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_MwL As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Merged_VM As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Merged_VML As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Merged_VSM As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_JPBooks As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Mw As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Merged As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_Merged_VSML As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Select As System.Windows.Forms.Label
    Friend WithEvents TextBox_PathObInstalled As System.Windows.Forms.TextBox
    Friend WithEvents Button_Path As System.Windows.Forms.Button
    Friend WithEvents TextBox_Help As System.Windows.Forms.TextBox
    Friend WithEvents Button_Reset As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_Buttons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Uninstall As System.Windows.Forms.Button
    Friend WithEvents Radio_JPBooksOb11 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_MwOb11 As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Info As System.Windows.Forms.Button

End Class
