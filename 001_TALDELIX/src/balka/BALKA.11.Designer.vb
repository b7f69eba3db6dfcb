Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
        Me.mn_progib1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.erfref, Me.fdwef, Me.edwed, Me.f120, Me.f150, Me.f200, Me.f250, Me.f300, Me.f400, Me.f500, Me.fzad, Me.jyjyt, Me.fzad1})
        Me.mn_progib1.Name = "mn_progib1"
        Me.mn_progib1.Size = New System.Drawing.Size(60, 20)
        Me.mn_progib1.Text = "Прогиб"
        '
        'erfref
        '
        Me.erfref.Checked = True
        Me.erfref.CheckState = System.Windows.Forms.CheckState.Checked
        Me.erfref.Name = "erfref"
        Me.erfref.Size = New System.Drawing.Size(501, 22)
        Me.erfref.Text = "Прогиб ограничен технологическими или конструктивными требованиями"
        '
        'fdwef
        '
        Me.fdwef.Name = "fdwef"
        Me.fdwef.Size = New System.Drawing.Size(501, 22)
        Me.fdwef.Text = "Прогиб ограничен эстетико-психологическими требованиями"
        '
        'edwed
        '
        Me.edwed.Name = "edwed"
        Me.edwed.Size = New System.Drawing.Size(498, 6)
        '
        'f120
        '
        Me.f120.Name = "f120"
        Me.f120.Size = New System.Drawing.Size(501, 22)
        Me.f120.Text = "МАХ прогиб L/120"
        '
        'f150
        '
        Me.f150.Name = "f150"
        Me.f150.Size = New System.Drawing.Size(501, 22)
        Me.f150.Text = "МАХ прогиб L/150"
        '
        'f200
        '
        Me.f200.Checked = True
        Me.f200.CheckState = System.Windows.Forms.CheckState.Checked
        Me.f200.Name = "f200"
        Me.f200.Size = New System.Drawing.Size(501, 22)
        Me.f200.Text = "МАХ прогиб L/200"
        '
        'f250
        '
        Me.f250.Name = "f250"
        Me.f250.Size = New System.Drawing.Size(501, 22)
        Me.f250.Text = "МАХ прогиб L/250"
        '
        'f300
        '
        Me.f300.Name = "f300"
        Me.f300.Size = New System.Drawing.Size(501, 22)
        Me.f300.Text = "МАХ прогиб L/300"
        '
        'f400
        '
        Me.f400.Name = "f400"
        Me.f400.Size = New System.Drawing.Size(501, 22)
        Me.f400.Text = "МАХ прогиб L/400"
        '
        'f500
        '
        Me.f500.Name = "f500"
        Me.f500.Size = New System.Drawing.Size(501, 22)
        Me.f500.Text = "МАХ прогиб L/500"
        '
        'fzad
        '
        Me.fzad.Name = "fzad"
        Me.fzad.Size = New System.Drawing.Size(501, 22)
        Me.fzad.Text = "МАХ прогиб по заданному в мм"
        '
        'jyjyt
        '
        Me.jyjyt.Name = "jyjyt"
        Me.jyjyt.Size = New System.Drawing.Size(498, 6)
        '
        'fzad1
        '
        Me.fzad1.Name = "fzad1"
        Me.fzad1.Size = New System.Drawing.Size(501, 22)
        Me.fzad1.Text = "10 (мм) - Заданный прогиб"
        '
        'dsf
        '
        Me.dsf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._rt1_0, Me._rt1_1, Me._rt1_2, Me._rt1_3, Me._rt1_4, Me.rtyjju, Me.fot75, Me.fot50, Me.fot40})
        Me.dsf.Name = "dsf"
        Me.dsf.Size = New System.Drawing.Size(101, 20)
        Me.dsf.Text = "Эксплуатация"
        '
        'rtyjju
        '
        Me.rtyjju.Name = "rtyjju"
        Me.rtyjju.Size = New System.Drawing.Size(397, 6)
        '
        'fot75
        '
        Me.fot75.Name = "fot75"
        Me.fot75.Size = New System.Drawing.Size(400, 22)
        Me.fot75.Text = "Относительная влажность воздуха ( w>75% )"
        '
        'fot50
        '
        Me.fot50.Checked = True
        Me.fot50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.fot50.Name = "fot50"
        Me.fot50.Size = New System.Drawing.Size(400, 22)
        Me.fot50.Text = "Относительная влажность воздуха ( 75%>=w>=40% )"
        '
        'fot40
        '
        Me.fot40.Name = "fot40"
        Me.fot40.Size = New System.Drawing.Size(400, 22)
        Me.fot40.Text = "Относительная влажность воздуха ( w<40% )"
        '
        'mnuplt
        '
        Me.mnuplt.Name = "mnuplt"
        Me.mnuplt.Size = New System.Drawing.Size(58, 20)
        Me.mnuplt.Text = "Плита"
        '
        'mnuspravka1
        '
        Me.mnuspravka1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuspravka_1, Me._mnuspravka_2, Me.mnuspravka2, Me._mnuspravka3_4, Me._mnuspravka3_5, Me.mnuspravka4, Me.m_spravk15, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator7, Me.ToolStripMenuItem3, Me.ToolStripSeparator12, Me.m_astra_ros, Me.ToolStripSeparator13, Me.m_proxy})
        Me.mnuspravka1.Name = "mnuspravka1"
        Me.mnuspravka1.Size = New System.Drawing.Size(64, 20)
        Me.mnuspravka1.Text = "Помощь"
        '
        'mnuspravka2
        '
        Me.mnuspravka2.Name = "mnuspravka2"
        Me.mnuspravka2.Size = New System.Drawing.Size(375, 6)
        '
        'mnuspravka4
        '
        Me.mnuspravka4.Name = "mnuspravka4"
        Me.mnuspravka4.Size = New System.Drawing.Size(375, 6)
        '
        'm_spravk15
        '
        Me.m_spravk15.Name = "m_spravk15"
        Me.m_spravk15.Size = New System.Drawing.Size(378, 22)
        Me.m_spravk15.Text = "Проверить наличие обновлений"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(378, 22)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(378, 22)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(375, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(378, 22)
        Me.ToolStripMenuItem3.Text = "Лицензионное соглашение"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(375, 6)
        '
        'm_astra_ros
        '
        Me.m_astra_ros.Image = CType(resources.GetObject("m_astra_ros.Image"), System.Drawing.Image)
        Me.m_astra_ros.Name = "m_astra_ros"
        Me.m_astra_ros.Size = New System.Drawing.Size(378, 22)
        Me.m_astra_ros.Text = "ОС Astra Linus - Импорт расчета из ZENMETRO - Ростверк"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(375, 6)
        '
        'm_proxy
        '
        Me.m_proxy.Image = CType(resources.GetObject("m_proxy.Image"), System.Drawing.Image)
        Me.m_proxy.Name = "m_proxy"
        Me.m_proxy.Size = New System.Drawing.Size(378, 22)
        Me.m_proxy.Text = "Настройки прокси-сервера"
        '
        'kl
        '
        Me.kl.BackColor = System.Drawing.Color.Red
        Me.kl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_kl_ish, Me.ToolStripSeparator8, Me.m_kl_loc, Me.ToolStripSeparator10, Me.m_kl_reg, Me.ToolStripSeparator9, Me.m_kl_dir})
        Me.kl.Name = "kl"
        Me.kl.Size = New System.Drawing.Size(47, 20)
        Me.kl.Text = "Ключ"
        '
        'm_kl_ish
        '
        Me.m_kl_ish.Image = My.Resources.Resources.file_new
        Me.m_kl_ish.Name = "m_kl_ish"
        Me.m_kl_ish.Size = New System.Drawing.Size(271, 22)
        Me.m_kl_ish.Text = "Исходящий ключ"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(268, 6)
        '
        'm_kl_loc
        '
        Me.m_kl_loc.Image = My.Resources.Resources.password_key_9431
        Me.m_kl_loc.Name = "m_kl_loc"
        Me.m_kl_loc.Size = New System.Drawing.Size(271, 22)
        Me.m_kl_loc.Text = "Регистрация локального ключа"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(268, 6)
        '
        'm_kl_reg
        '
        Me.m_kl_reg.Image = My.Resources.Resources.www_link
        Me.m_kl_reg.Name = "m_kl_reg"
        Me.m_kl_reg.Size = New System.Drawing.Size(271, 22)
        Me.m_kl_reg.Text = "Регистрация интернет-ключа"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(268, 6)
        '
        'm_kl_dir
        '
        Me.m_kl_dir.Image = My.Resources.Resources.folder
        Me.m_kl_dir.Name = "m_kl_dir"
        Me.m_kl_dir.Size = New System.Drawing.Size(271, 22)
        Me.m_kl_dir.Text = "Открыть папку с файлами ключей"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 24)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 622)
        Me.Splitter1.TabIndex = 259
        Me.Splitter1.TabStop = False
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(572, 319)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(43, 28)
        Me.File1.TabIndex = 261
        Me.File1.Visible = False
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKey.Location = New System.Drawing.Point(377, 324)
        Me.txtKey.MaxLength = 0
        Me.txtKey.Name = "txtKey"
        Me.txtKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKey.Size = New System.Drawing.Size(184, 19)
        Me.txtKey.TabIndex = 262
        Me.txtKey.Text = "SOFTWARE\Microsoft\Visual Basic\6.0\External Tools"
        Me.txtKey.Visible = False
        '
        'Timer13
        '
        Me.Timer13.Interval = 1
        '
        'Timer14
        '
        Me.Timer14.Interval = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(197, 585)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(130, 59)
        Me.Button1.TabIndex = 263
        Me.Button1.Text = "Подстилающий"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Timer166
        '
        Me.Timer166.Interval = 5000
        '
        'balka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1187, 671)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.File1)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me._Frame8_1)
        Me.Controls.Add(Me._Frame8_0)
        Me.Controls.Add(Me._Command9_0)
        Me.Controls.Add(Me._Command9_9)
        Me.Controls.Add(Me._Command9_4)
        Me.Controls.Add(Me._Combo1_1)
        Me.Controls.Add(Me._Command9_1)
        Me.Controls.Add(Me._Frame6_1)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.SB1)
        Me.Controls.Add(Me._Frame6_0)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me._Text7_32)
        Me.Controls.Add(Me._Text7_31)
        Me.Controls.Add(Me._Text7_30)
        Me.Controls.Add(Me._Text7_29)
        Me.Controls.Add(Me._Text7_28)
        Me.Controls.Add(Me._Text7_27)
        Me.Controls.Add(Me._Text7_26)
        Me.Controls.Add(Me._Text7_25)
        Me.Controls.Add(Me._Text7_24)
        Me.Controls.Add(Me._Text7_23)
        Me.Controls.Add(Me._Text7_22)
        Me.Controls.Add(Me._Text7_21)
        Me.Controls.Add(Me._Text7_20)
        Me.Controls.Add(Me._Text7_19)
        Me.Controls.Add(Me._Text7_18)
        Me.Controls.Add(Me._Text7_17)
        Me.Controls.Add(Me._Text7_16)
        Me.Controls.Add(Me._Text7_15)
        Me.Controls.Add(Me._Text7_14)
        Me.Controls.Add(Me._Text7_13)
        Me.Controls.Add(Me._Text7_12)
        Me.Controls.Add(Me._Text7_11)
        Me.Controls.Add(Me._Text7_10)
        Me.Controls.Add(Me._Text7_9)
        Me.Controls.Add(Me._Text7_8)
        Me.Controls.Add(Me._Text7_7)
        Me.Controls.Add(Me._Text7_6)
        Me.Controls.Add(Me._Text7_5)
        Me.Controls.Add(Me._Text7_4)
        Me.Controls.Add(Me._Text7_3)
        Me.Controls.Add(Me._Text7_2)
        Me.Controls.Add(Me._Text7_1)
        Me.Controls.Add(Me._Text7_0)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 47)
        Me.MaximizeBox = False
        Me.Name = "balka"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZENMETRO  ЖБК ( )"
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame8_1.ResumeLayout(False)
        Me._Frame8_1.PerformLayout()
        Me.Toolbar4.ResumeLayout(False)
        Me.Toolbar4.PerformLayout()
        Me._Frame8_0.ResumeLayout(False)
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame6_1.ResumeLayout(False)
        Me._Frame6_1.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame11.ResumeLayout(False)
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        CType(Me.MS6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar2.ResumeLayout(False)
        Me.Toolbar2.PerformLayout()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Toolbar3.ResumeLayout(False)
        Me.Toolbar3.PerformLayout()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tb4.ResumeLayout(False)
        Me.Tb4.PerformLayout()
        Me.SB1.ResumeLayout(False)
        Me.SB1.PerformLayout()
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame6_0.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame6_2.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Check2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Op6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdrasch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hthy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kprklkf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mn_progib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
