<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PlayListBox = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnPLClose = New System.Windows.Forms.Button
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnRecycle = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PlayListBox
        '
        Me.PlayListBox.AllowDrop = True
        Me.PlayListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlayListBox.BackColor = System.Drawing.Color.AliceBlue
        Me.PlayListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlayListBox.ForeColor = System.Drawing.Color.Black
        Me.PlayListBox.FormattingEnabled = True
        Me.PlayListBox.Location = New System.Drawing.Point(9, 9)
        Me.PlayListBox.Name = "PlayListBox"
        Me.PlayListBox.Size = New System.Drawing.Size(332, 340)
        Me.PlayListBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(10, 325)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 65)
        Me.Label1.TabIndex = 117
        '
        'BtnPLClose
        '
        Me.BtnPLClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPLClose.BackColor = System.Drawing.Color.DarkGray
        Me.BtnPLClose.BackgroundImage = My.Resources.Resources.b_close
        Me.BtnPLClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPLClose.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.BtnPLClose.FlatAppearance.BorderSize = 0
        Me.BtnPLClose.FlatAppearance.CheckedBackColor = System.Drawing.Color.DarkGray
        Me.BtnPLClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.BtnPLClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnPLClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPLClose.Location = New System.Drawing.Point(316, 366)
        Me.BtnPLClose.Name = "BtnPLClose"
        Me.BtnPLClose.Size = New System.Drawing.Size(24, 24)
        Me.BtnPLClose.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.BtnPLClose, "Close Playlist")
        Me.BtnPLClose.UseVisualStyleBackColor = False
        '
        'BtnRemove
        '
        Me.BtnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRemove.BackColor = System.Drawing.Color.DarkGray
        Me.BtnRemove.BackgroundImage = My.Resources.Resources.b_del
        Me.BtnRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnRemove.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.BtnRemove.FlatAppearance.BorderSize = 0
        Me.BtnRemove.FlatAppearance.CheckedBackColor = System.Drawing.Color.DarkGray
        Me.BtnRemove.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.BtnRemove.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRemove.Location = New System.Drawing.Point(34, 366)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(24, 24)
        Me.BtnRemove.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.BtnRemove, "Remove")
        Me.BtnRemove.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnAdd.BackColor = System.Drawing.Color.DarkGray
        Me.BtnAdd.BackgroundImage = My.Resources.Resources.b_add
        Me.BtnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnAdd.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.BtnAdd.FlatAppearance.BorderSize = 0
        Me.BtnAdd.FlatAppearance.CheckedBackColor = System.Drawing.Color.DarkGray
        Me.BtnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.BtnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd.Location = New System.Drawing.Point(10, 366)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(24, 24)
        Me.BtnAdd.TabIndex = 106
        Me.ToolTip1.SetToolTip(Me.BtnAdd, "Add")
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BackgroundImage = My.Resources.Resources.PLBG_r
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PictureBox8.Location = New System.Drawing.Point(340, 9)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(10, 382)
        Me.PictureBox8.TabIndex = 116
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.PLBG_l
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox7.Location = New System.Drawing.Point(0, 9)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(10, 382)
        Me.PictureBox7.TabIndex = 115
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.PLBG_o
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox6.Location = New System.Drawing.Point(9, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(332, 10)
        Me.PictureBox6.TabIndex = 114
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.PLBG_u
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.PictureBox5.Location = New System.Drawing.Point(9, 390)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(332, 10)
        Me.PictureBox5.TabIndex = 113
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.PLBG_ru
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox4.Location = New System.Drawing.Point(340, 390)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox4.TabIndex = 112
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.PLBG_ro
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.Location = New System.Drawing.Point(340, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.PLBG_lu
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Location = New System.Drawing.Point(0, 390)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox2.TabIndex = 110
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.PLBG_lo
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox1.TabIndex = 109
        Me.PictureBox1.TabStop = False
        '
        'BtnRecycle
        '
        Me.BtnRecycle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRecycle.BackColor = System.Drawing.Color.DarkGray
        Me.BtnRecycle.BackgroundImage = My.Resources.Resources.b_Recycle
        Me.BtnRecycle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnRecycle.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.BtnRecycle.FlatAppearance.BorderSize = 0
        Me.BtnRecycle.FlatAppearance.CheckedBackColor = System.Drawing.Color.DarkGray
        Me.BtnRecycle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.BtnRecycle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.BtnRecycle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRecycle.Location = New System.Drawing.Point(292, 366)
        Me.BtnRecycle.Name = "BtnRecycle"
        Me.BtnRecycle.Size = New System.Drawing.Size(24, 24)
        Me.BtnRecycle.TabIndex = 118
        Me.ToolTip1.SetToolTip(Me.BtnRecycle, "Clear Playlist")
        Me.BtnRecycle.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(350, 400)
        Me.Controls.Add(Me.BtnRecycle)
        Me.Controls.Add(Me.PlayListBox)
        Me.Controls.Add(Me.BtnPLClose)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.Text = "Playlist"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PlayListBox As System.Windows.Forms.ListBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnPLClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnRecycle As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
