' Performs reinforced-concrete section calculations for the beam form: the limiting
' compressed-zone height, the reinforcement area from a percentage or from bars, the static moment
' of the transformed section, and the crack-formation check. It also copies stored values onto
' another form's controls and launches an external updater. The routines take no parameters and
' work through shared fields and controls. When kot equals 1, most of them append a step-by-step
' text report to Form3.R1. kot_2 can zero qasprv1, which kot_3 reads in its static moment, so
' calling kot_2 first changes kot_3's result.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets qsr to the limiting relative height of the compressed zone and qar to the matching
    ''' moment coefficient. Example with hthy(4)=0.8, qra/les=0.002 and hthy(2)=0.0035: 0.002/0.0035
    ''' is about 0.571, so qsr = 0.8/1.571 ≈ 0.509 and qar = 0.509*(1-0.2545) ≈ 0.380.
    ''' </summary>
    Private Sub gran()
        qsr = Val(hthy(4).Text) / (1 + qra / les / Val(hthy(2).Text))
        serr = ""
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Граничная относительная высота сжатой зоны (формула 8.1)" + s13
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Er = " + Format(Val(hthy(4).Text), "0.0000") + "/(1+Rs/Es/" + Format(Val(hthy(2).Text), "0.0000") + ") = " + Format(qsr, "0.0####") + s13
        If Val(Command8.Text) = 7 Then
            qsr = qsr * 0.85
            serr = "0.85"
        End If
        If Val(Command8.Text) = 8 Then
            qsr = qsr * 0.7
            serr = "0.7"
        End If
        If Val(Command8.Text) = 9 Then
            qsr = qsr * 0.5
            serr = "0.5"
        End If
        If serr <> "" AndAlso kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " + serr + " Er=" + Format(qsr, "0.0####") + s13
        ' qar is taken from qsr after the reduction, so the factor also lowers qar.
        qar = qsr * (1 - 0.5 * qsr)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Значение Аr=Er*(1-0.5*Er)=" + Format(qar, "0.0####") + s13

    End Sub


    ''' <summary>
    ''' Looks for downloaded update files in the "new" subfolder of stempdir_ and runs the
    ''' obnov_2021.exe updater from sdir_. The updater's argument is "new_bl|" plus the temp path
    ''' when files are present, and "search_bl|" plus the temp path when there are none.
    ''' </summary>
    Private Sub obnov()
        Dim in_t As Short
        Dim net As NetworkInformation = NetworkInformation.LocalComputer
        On Error GoTo m0
        File1.Path = stempdir_ & "new"
        File1.Refresh()
        b_admin = IsAdministrator()
        Dim comp_ As String = net.DomainName
        Dim part_ As String = "Other"
        ' part_ becomes "S" or "Z" only when the lower-cased domain name matches one of these
        ' fixed strings; any other name leaves "Other".
        If LCase(comp_) = LCase("CO1Б") Or LCase(comp_) = LCase("CO1B") Or
            LCase(comp_) = LCase("CO1Б") Or LCase(comp_) = LCase("СО1Б") Or LCase(comp_) = LCase("СО1B") Or
            LCase(comp_) = LCase("CO1B") Then part_ = "S"
        If LCase(comp_) = LCase("СО1а") Or LCase(comp_) = LCase("CO1a") Then part_ = "Z"
        On Error GoTo m2
        ' From here on, any error, including FileLen failing because the updater is missing, jumps
        ' to m2 and the method exits without a message.
        If File1.Items.Count > 0 And FileLen(sdir_ & "obnov_2021.exe") > 0 Then
            ' When the domain matched or the process already has administrator rights, the prompt
            ' is skipped and the updater is started directly at m3.
            If part_ <> "Other" Or b_admin Then GoTo m3
            ' MsgBox returns 6 for Yes, 7 for No and 2 for Cancel. Cancel leaves the program
            ' running, while Yes and No both end the application after starting the updater.
            in_t = MsgBox("Доступно обновление программы. Запустить процесс обновления с правами администратора (рекомендуется)?",
             vbYesNoCancel + vbQuestion, "Обновление")
            If in_t = 2 Then Exit Sub

            If in_t = 6 Then
                Dim processInfo As New ProcessStartInfo
                processInfo.FileName = sdir_ & "obnov_2021.exe"
                processInfo.Arguments = "new_bl|" & stempdir_
                ' The "runas" verb asks Windows to start the updater elevated. The End on the next
                ' lines then terminates this application.
                processInfo.Verb = "runas"
                Process.Start(processInfo)
            End If
            If in_t = 7 Then GoTo m3
            End
m3:
            Shell(sdir_ & "obnov_2021.exe new_bl|" & stempdir_, vbNormalFocus)
            End
        End If
        ' With no downloaded files, the updater is started in search mode and this application
        ' keeps running.
        If File1.Items.Count = 0 And FileLen(sdir_ & "obnov_2021.exe") > 0 Then Shell(sdir_ & "obnov_2021.exe search_bl|" & stempdir_, vbNormalFocus)
        Exit Sub
m0:
        MkDir(stempdir_ & "new")
m2:
    End Sub

    Private Sub vnvn()
        ' Appends a dash row to all three output boxes so that their lines stay aligned.
        Text3.Text = Text3.Text + "-" + vbCrLf
        Text4.Text = Text4.Text + "-" + vbCrLf
        Text6.Text = Text6.Text + "-" + vbCrLf
    End Sub
    ''' <summary>
    ''' Appends an empty row to the same three boxes, for the same alignment.
    ''' </summary>
    Private Sub ljk1()
        Text3.Text = Text3.Text + vbCrLf
        Text4.Text = Text4.Text + vbCrLf
        Text6.Text = Text6.Text + vbCrLf
    End Sub
    ''' <summary>
    ''' Sets qasvn and ssvaya to a reinforcement area. The area is qh*qb*pra/100, or qh*qb*0.001
    ''' when pra is zero; for example, qh=50, qb=30 and pra=0.2 give 3.
    ''' </summary>
    Private Sub ddkk()
        Dim ksvpl2 As Short
        ksvpl1 = -333
        If Val(pra.Text) > 0 Then qasvn = qh * qb * Val(pra.Text) / 100
        If Val(pra.Text) = 0 Then qasvn = qh * qb * 0.001
        ssvaya = qasvn
        ' VB's And binds tighter than Or, so this reads kcom=1 Or (kcom=2 And krst<>0 And ks77=1).
        ' When kcom is 1, the krst and ks77 tests are never applied.
        If kcom = 1 Or kcom = 2 And Val(krst.Text) <> 0 And ks77 = 1 Then
            ksvpl2 = ksvpl
            Call jnnj()
            qasvn = Val(krst.Text) * ksvpl / 10
            ssvaya = qasvn
            ksvpl = ksvpl2
        Else
            Form3.R1.Text = Form3.R1.Text + "Диаметр принимаем по минимальному проценту армирования" + vbCrLf
            isttt = 1
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Copies the 36 values of Text7 onto Fm4. Indices 0–9 go to Text3(0..9). Indices 10–21 go to
    ''' items 1–3 of Tb1(0..3), three per toolbar, and 23–28 and 32–33 go to buttons and checkboxes.
    ''' Any nonzero value checks its control, and index 22 is ignored.
    ''' </summary>
    Private Sub mcmc()
        Dim i_ As Short
        For i_ = 0 To 35
            If i_ < 10 Then Fm4.Text3(i_).Text = Text7(i_).Text
            Select Case i_
                Case 10
                    CType(Fm4.Tb1(0).Items(1), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 11
                    CType(Fm4.Tb1(0).Items(2), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 12
                    CType(Fm4.Tb1(0).Items(3), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 13
                    CType(Fm4.Tb1(1).Items(1), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 14
                    CType(Fm4.Tb1(1).Items(2), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 15
                    CType(Fm4.Tb1(1).Items(3), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 16
                    CType(Fm4.Tb1(2).Items(1), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 17
                    CType(Fm4.Tb1(2).Items(2), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 18
                    CType(Fm4.Tb1(2).Items(3), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 19
                    CType(Fm4.Tb1(3).Items(1), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 20
                    CType(Fm4.Tb1(3).Items(2), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 21
                    CType(Fm4.Tb1(3).Items(3), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 22
                Case 23
                    CType(Fm4.Tbr1.Items(4), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 24
                    CType(Fm4.Tbr1.Items(5), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 25
                    CType(Fm4.Tbr2.Items(1), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 26
                    CType(Fm4.Tbr2.Items(2), System.Windows.Forms.ToolStripButton).Checked = Not (Val(Text7(i_).Text) = 0)
                Case 27
                    Fm4.Ch1.Checked = Not (Val(Text7(i_).Text) = 0)
                Case 28
                    Fm4.Ch2.Checked = Not (Val(Text7(i_).Text) = 0)
                Case 29
                    Fm4.Text3(10).Text = Text7(i_).Text
                Case 30
                    ' The text is converted straight to Boolean, so it must hold something like
                    ' "True" or "False"; otherwise the conversion throws.
                    Fm4.Op1.Checked = Text7(i_).Text '- пролет
                Case 31
                    Fm4.Op2.Checked = Text7(i_).Text '- пролет
                Case 32
                    Fm4.Ch3.Checked = Not (Val(Text7(i_).Text) = 0)
                Case 33
                    Fm4.Ch4.Checked = Not (Val(Text7(i_).Text) = 0)
                Case 34
                    '- примечание
                    Fm4.Text3(11).Text = _Text7_34.Text
                Case 35
                    '- примечание
                    Fm4.Text3(12).Text = _Text7_35.Text
            End Select
        Next i_
    End Sub

    Private Sub roror()
        Dim j As Short
        ' Only when both ergr and dfr are checked, all sixteen Option3 buttons are cleared and
        ' kchr and kchs are reset to -1.
        If ergr.Checked = True And dfr.Checked = True Then
            For j = 0 To 15
                Option3(j).Checked = False
                kchr = -1
                kchs = -1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reports the axial force qncrc at which cracks form, printed in tonnes as qncrc/1000. The
    ''' formula shown divides by Ks when ks77 is 1 and by 0.5 otherwise.
    ''' </summary>
    Private Sub kot_1()
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Продольная сила образования трещин с учетом неупругих деформаций растянутого бетона:" + vbCrLf
        If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text + "Ncrc = b*h*Rbt,ser+200*As/Ks = " + Format(qncrc / 1000, "0.0##") + "т" + vbCrLf
        If kot = 1 And ks77 = 1 And iarm_sva = 0 Then Form3.R1.Text = Form3.R1.Text + "Значение Ks смотрите выше по тексту в расчете подколонника" + vbCrLf
        If kot = 1 And ks77 = 1 And iarm_sva <> 0 Then Form3.R1.Text = Form3.R1.Text + "Значение Ks смотрите выше по тексту в расчете сваи" + vbCrLf
        If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text + "Ncrc = b*h*Rbt,ser+200*As/0.5 = " + Format(qncrc / 1000, "0.0##") + "т" + vbCrLf
        If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text + "В расчете учтены только стержни по верхней и нижней грани" + vbCrLf
    End Sub

    Private Sub kot_2()
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "***Выполняем расчет на трещинообразование " + sqmm + "***" + vbCrLf + vbCrLf
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "[Расчет железобетонного сечения на образование трещин согласно требований СП63.13330.2018 п.8.2.4...8.2.14]" + vbCrLf + vbCrLf
        ' With ktra=1 and qrkv and qrdv nonzero and of the same sign, their product is positive.
        ' In that case the compressed steel area is dropped, and kot_3 then leaves it out of the
        ' static moment.
        If ktra = 1 And qrkv * qrdv > 0 Then
            qasprv1 = 0
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Согласно требований СП 295.1325800.2017 расчет выполняем без учета сжатой арматуры" + vbCrLf
        End If

    End Sub

    Private Sub kot_3()

        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Коэффициент приведения арматуры к бетону A = Es/Eb = " + Format(qalf1, "0.0##") + vbCrLf
        ' Command() holds the program's command-line arguments. In pile mode ("svaya"), the report
        ' states the bar count and gives a quarter of it as the count per face.
        If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "Количество стержней в свае: " + Format(i_bur_kol_ndm, "0") + "шт." + vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем количество стержней по грани: " + Format(i_bur_kol_ndm / 4, "0.0##") + "шт." + vbCrLf + vbCrLf

        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь растянутой арматуры Аs = " + Format(qasprn1, "0.0##") + "см2" + vbCrLf
        ' Grouped as (kwall1=1 Or (svaya mode And kcom<=2)) And qm_1<=1 And qdsvn<0, which is the
        ' same tension-member test that kot_4 uses.
        If (kwall1 = 1 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2) And qm_1 <= 1 And qdsvn < 0 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь As дана по одной грани" + vbCrLf
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь сжатой (менее растянутой) арматуры Аs' = " + Format(qasprv1, "0.0##") + "см2" + vbCrLf
        End If
        '---------------------------------------------------------------
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь бетонного сечения Ab = " + Format(qared2, "0.0##") + "см2" + vbCrLf
        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Площадь приведенного сечения (формула 8.126) Ared = Ab+A*As+A*As' =" + Format(qared1, "0.0##") + "см2" + vbCrLf
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь приведенного сечения (формула 6.51 СП 295.1325800.2017) Ared = Ab+A*As =" + Format(qared1, "0.0##") + "см2" + vbCrLf

        Text5.Text = Text5.Text + vbCrLf + "Расчет на трещинообразование:" + vbCrLf
        Text5.Text = Text5.Text + "Ared = " + Format(qared1, "0.0##") + "см2" + vbCrLf
        Dim isum2 As Double, qfi As String
        ' Selects which input holds the tensile cover qfi: Text1(20) when kkonzs is 0, and
        ' Text1(25) only when kkonzs is 1 and kfw is 9960.
        If kkonzs = 0 Then qfi = Text1(20).Text
        If kfw = 9960 And kkonzs = 1 Then qfi = Text1(25).Text
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Статический момент полного приведенного сечения относительно растянутой грани:" + vbCrLf
        ' isum2 is the steel part of the static moment about the tensioned face. The height in
        ' Text1(0) is multiplied by 100 so that h-a' is in the same units as a.
        isum2 = qasprn1 * qalf1 * Val(qfi) + qasprv1 * qalf1 * (Val(Text1(0).Text) * 100 - Val(qfi))
        If _Toolbar4_Button1.Checked = True Then
            ' Rectangular section: b*h²/2, with metres converted to cm. For h=0.5 and b=0.3,
            ' 0.25*10000/2*30 gives 37500 cm3 before isum2 is added.
            qsred1 = Val(Text1(0).Text) ^ 2 * 10000 / 2 * Val(Text1(1).Text) * 100 + isum2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Sred = b*h*h*0.5+A*As*а+A*As'*(h-a') =" + Format(qsred1, "0.0##") + "см3" + vbCrLf
        End If

        ' Each Toolbar4 button selects a section shape. If several are checked, the last one
        ' assigned wins. If none is checked, qsred1 keeps its previous value.
        If _Toolbar4_Button2.Checked = True Then
            qsred1 = jb * jh1 * jh1 / 2 + qb * jh0 * (jh0 / 2 + jh1) + jb_ * jhf * (jh1 + jh0 + jhf / 2) + isum2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Sred = b1*h1*h1*0.5+b*h0*(h0/2+h1)+bf*hf*(h1+h0+hf/2)+A*As*а+A*As'*(h-a') =" + Format(qsred1, "0.0##") + "см3" + vbCrLf
        End If

        If _Toolbar4_Button3.Checked = True Then
            qsred1 = qb * jh0 * jh0 / 2 + jb_ * jhf * (jh0 + jhf / 2) + isum2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Sred = b*h0*h0/2+bf*hf*(h0+hf/2)+A*As*а+A*As'*(h-a') =" + Format(qsred1, "0.0##") + "см3" + vbCrLf
        End If

        If _Toolbar4_Button4.Checked = True Then
            qsred1 = jb * (qh - jh0) * (qh - jh0) / 2 + qb * jh0 * (jh0 / 2 + (qh - jh0)) + isum2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Sred = b1*(h-h0)*(h-h0)*0.5+b*h0*(h0/2+(h-h0))+A*As*а+A*As'*(h-a') =" + Format(qsred1, "0.0##") + "см3" + vbCrLf
        End If

        Text5.Text = Text5.Text + "Sred = " + Format(qsred1, "0.0##") + "см3" + vbCrLf
    End Sub

    Private Sub kot_4()
        ' Tension members are checked by axial force against qncrc, and all other cases by moment
        ' against qmcrc1. In both branches the load is first divided by the factor K from
        ' kprklkf1.
        If (kwall1 = 1 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom < 3) And qm_1 <= 1 And qdsvn < 0 Then  'стенка
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетное растягивающее усилие N = " + Format(qdsvn / 1000, "0.0") + "т" + vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие (8.117) Ncrc > |N|/К = " + Format(Math.Abs(qdsvn / Val(kprklkf1.Text)) / 1000, "0.0") + "т" + vbCrLf
            If Math.Abs(qdsvn) / Val(kprklkf1.Text) < qncrc Or qdsvn = 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - расчет по раскрытию трещин не требуется" + vbCrLf
                ' The OLE colour &HFF00 translates to green, which marks that no crack-width check
                ' is needed. The crack-width results qkitr and qkitr1 are zeroed.
                Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                Text23.Text = "М < Mcrc"
                Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                Text24.Text = "М < Mcrc"
                qkitr = 0
                qkitr1 = 0
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Неравенство не выполняется - требуется расчет по раскрытию трещин" + vbCrLf
                ' ikot4 is only ever set to 1 here and is never cleared, so it keeps any earlier
                ' value.
                ikot4 = 1
            End If
            '-----------------------------
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие (8.116) Mcrc > М/К = " + Format(qm_1 / Val(kprklkf1.Text), "0.0") + "кг*см" + vbCrLf
            ' For example, qm_1=500000 and K=1.2 give 416667. If qmcrc1 is larger than that, no
            ' crack-width check is required.
            If qm_1 / Val(kprklkf1.Text) < qmcrc1 Then ' M < Mcrc
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - расчет по раскрытию трещин не требуется" + vbCrLf
                Text5.Text = Text5.Text + "М/K < Mcrc - расчет по раскрытию трещин не требуется" + vbCrLf
                Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                Text23.Text = "М < Mcrc"
                Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                Text24.Text = "М < Mcrc"
                qkitr = 0
                qkitr1 = 0
            Else
                ikot4 = 1
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется - требуется расчет по раскрытию трещин" + vbCrLf
                Text5.Text = Text5.Text + "М/K >= Mcrc - требуется расчет по раскрытию трещин" + vbCrLf

            End If
        End If
    End Sub
End Class
End Namespace
