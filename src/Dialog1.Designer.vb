<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog1))
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Label_AppName = New System.Windows.Forms.Label
        Me.Label_Version = New System.Windows.Forms.Label
        Me.Label_Author = New System.Windows.Forms.Label
        Me.LinkLabel_ObJPModWiki = New System.Windows.Forms.LinkLabel
        Me.TextBox_Version = New System.Windows.Forms.TextBox
        Me.Label_URI = New System.Windows.Forms.Label
        Me.TextBox_Author = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ImageList_Tamanegi = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(155, 185)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(80, 25)
        Me.Button_OK.TabIndex = 0
        Me.Button_OK.Text = "By Azura!"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_AppName
        '
        Me.Label_AppName.AutoSize = True
        Me.Label_AppName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_AppName.Location = New System.Drawing.Point(128, 9)
        Me.Label_AppName.Name = "Label_AppName"
        Me.Label_AppName.Size = New System.Drawing.Size(142, 16)
        Me.Label_AppName.TabIndex = 1
        Me.Label_AppName.Text = "JPBooks Installer"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Location = New System.Drawing.Point(10, 27)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(50, 12)
        Me.Label_Version.TabIndex = 2
        Me.Label_Version.Text = "バージョン"
        '
        'Label_Author
        '
        Me.Label_Author.AutoSize = True
        Me.Label_Author.Location = New System.Drawing.Point(10, 57)
        Me.Label_Author.Name = "Label_Author"
        Me.Label_Author.Size = New System.Drawing.Size(29, 12)
        Me.Label_Author.TabIndex = 3
        Me.Label_Author.Text = "製作"
        '
        'LinkLabel_ObJPModWiki
        '
        Me.LinkLabel_ObJPModWiki.AutoSize = True
        Me.LinkLabel_ObJPModWiki.Location = New System.Drawing.Point(75, 85)
        Me.LinkLabel_ObJPModWiki.Name = "LinkLabel_ObJPModWiki"
        Me.LinkLabel_ObJPModWiki.Size = New System.Drawing.Size(167, 24)
        Me.LinkLabel_ObJPModWiki.TabIndex = 4
        Me.LinkLabel_ObJPModWiki.TabStop = True
        Me.LinkLabel_ObJPModWiki.Text = "Oblivion 日本語化Wiki (避難所)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://modwiki.example/"
        '
        'TextBox_Version
        '
        Me.TextBox_Version.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Version.Location = New System.Drawing.Point(77, 25)
        Me.TextBox_Version.Name = "TextBox_Version"
        Me.TextBox_Version.ReadOnly = True
        Me.TextBox_Version.Size = New System.Drawing.Size(180, 19)
        Me.TextBox_Version.TabIndex = 5
        Me.TextBox_Version.Text = "0.0.0.0"
        '
        'Label_URI
        '
        Me.Label_URI.AutoSize = True
        Me.Label_URI.Location = New System.Drawing.Point(10, 87)
        Me.Label_URI.Name = "Label_URI"
        Me.Label_URI.Size = New System.Drawing.Size(46, 12)
        Me.Label_URI.TabIndex = 6
        Me.Label_URI.Text = "WebSite"
        '
        'TextBox_Author
        '
        Me.TextBox_Author.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Author.Location = New System.Drawing.Point(77, 55)
        Me.TextBox_Author.Name = "TextBox_Author"
        Me.TextBox_Author.ReadOnly = True
        Me.TextBox_Author.Size = New System.Drawing.Size(180, 19)
        Me.TextBox_Author.TabIndex = 7
        Me.TextBox_Author.Text = "Hanako"
        '
        'PictureBox1
        '
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(12, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_Version)
        Me.GroupBox1.Controls.Add(Me.Label_Author)
        Me.GroupBox1.Controls.Add(Me.LinkLabel_ObJPModWiki)
        Me.GroupBox1.Controls.Add(Me.TextBox_Author)
        Me.GroupBox1.Controls.Add(Me.TextBox_Version)
        Me.GroupBox1.Controls.Add(Me.Label_URI)
        Me.GroupBox1.Location = New System.Drawing.Point(131, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(274, 127)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'ImageList_Tamanegi
        '
        Me.ImageList_Tamanegi.ImageStream = CType(resources.GetObject("ImageList_Tamanegi.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Tamanegi.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Tamanegi.Images.SetKeyName(0, "adoringfan01.jpg")
        Me.ImageList_Tamanegi.Images.SetKeyName(1, "adoringfan02.jpg")
        Me.ImageList_Tamanegi.Images.SetKeyName(2, "adoringfan03.jpg")
        Me.ImageList_Tamanegi.Images.SetKeyName(3, "adoringfan04.jpg")
        Me.ImageList_Tamanegi.Images.SetKeyName(4, "adoringfan05.jpg")
        Me.ImageList_Tamanegi.Images.SetKeyName(5, "100.png")
        '
        'Dialog1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 228)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_AppName)
        Me.Controls.Add(Me.Button_OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_AppName As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Label_Author As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_ObJPModWiki As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox_Version As System.Windows.Forms.TextBox
    Friend WithEvents Label_URI As System.Windows.Forms.Label
    Friend WithEvents TextBox_Author As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList_Tamanegi As System.Windows.Forms.ImageList
End Class
