Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		'Timer задействовать, когда все нагрузки загружены в гриды и завершена автоматическая настройка расчета, можно будет перебрать все нагрузки на продавливание в автоматическом режиме
		Timer1.Enabled = False
		b_timer = True 'включаем автоматический режим перебора всех нагрузок
		_Text1_0.Text = ""
		_Text1_1.Text = ""
		_Text1_22.Text = ""
		'устанавливаем активным пункт horizontal (Длина подколонника)
		If pole.Combo33.SelectedIndex = 0 Then
			Option3.Checked = True
			_Text1_22.Text = Format(Val(pole.TextBox1.Text) / 1000, "0.0##")
		Else
			Option2.Checked = True
			_Text1_22.Text = Format((Val(pole.TextBox1.Text) - Val(pole._Text1_3.Text)) / 1000, "0.0##")
		End If
		_Text1_2.Text = Format(n_podstil_G_srednee, "0.0##")
		Check3.Checked = False
		Check2.Checked = False
		f_otv.Check1.Checked = False
		Text28.Text = ""
		Text29.Text = ""
		'готовим для определения направления сдвига - фикс в бетоне или в стали арматурного каркаса - меняем направления
		If Command1.Text <> "< Направление Ma >" Then Command1_Click(Command1, New System.EventArgs())
		If Command2.Text <> "< Направление Мb >" Then Command2_Click(Command2, New System.EventArgs())
		'запускаем перебор всех нагрузок из грида и определяем нагрузку с максимальным значением коэффициента использования бетонного сечения при расчете на продавливание
		Dim mmax As Short = 0
		Dim mmin As Single = 0
		Dim i As Short
		Me.Visible = True
		' R1 stays hidden while the rows are scanned and is shown only after the chosen case is
		' re-run.
		R1.Visible = False
		' The loop stops at RowCount - 2, so the last grid row is never scanned; with no scanned
		' rows the report shows K = 0 and no row is calculated again.
		For i = 0 To pole.dg1.RowCount - 2
			Text27.Text = pole.dg1(1, i).Value.ToString
			If pole.dg1(4, i).Value.ToString = "Прямоугольная" Then
				_Text1_23.Text = Format(Val(pole.dg1(5, i).Value) / 1000, "0.0##")
				_Text1_24.Text = Format(Val(pole.dg1(6, i).Value) / 1000, "0.0##")
			Else
				' Non-rectangular sizes are scaled by 0.89 after the division (400 gives "0.356").
				_Text1_23.Text = Format(Val(pole.dg1(5, i).Value) / 1000 * 0.89, "0.0##")
				_Text1_24.Text = Format(Val(pole.dg1(6, i).Value) / 1000 * 0.89, "0.0##")
			End If
			uuu()
			cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs()) 'обсчет продавливания
			' mmin holds the largest K found so far and mmax its row index; row 0 seeds both.
			If i = 0 Then
				mmin = Val(Text2.Text)
				mmax = 0
			End If
			' The comparison is strict, so on equal K the earlier row is kept.
			If i > 0 And mmin < Val(Text2.Text) Then
				mmin = Val(Text2.Text)
				mmax = i
			End If
		Next i
		If pole.dg1.RowCount < 2 Then
			MsgBox("Максимальный коэффицент использования бетонного сечения при расчете на продавливание К = " & Format(mmin, "0.0##"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Расчет на продавливание")
			R1.Visible = True
			Exit Sub
		End If
		MsgBox("Максимальный коэффицент использования бетонного сечения при расчете на продавливание К = " & Format(mmin, "0.0##") & ". Значение получено при расчете на нагрузку номер " & pole.dg1(0, mmax).Value.ToString, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Расчет на продавливание")
		' The worst case is calculated again so that the form ends up showing its results rather
		' than those of the last row.
		i = mmax
		'устанавливаем исходные значения расчетной нагрузки и проводим расчет на продавливание
		Text27.Text = pole.dg1(1, i).Value.ToString
		If pole.dg1(4, i).Value.ToString = "Прямоугольная" Then
			_Text1_23.Text = Format(Val(pole.dg1(5, i).Value) / 1000, "0.0##")
			_Text1_24.Text = Format(Val(pole.dg1(6, i).Value) / 1000, "0.0##")
		Else
			_Text1_23.Text = Format(Val(pole.dg1(5, i).Value) / 1000 * 0.89, "0.0##")
			_Text1_24.Text = Format(Val(pole.dg1(6, i).Value) / 1000 * 0.89, "0.0##")
		End If
		uuu()
		cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs()) 'обсчет продавливания
		R1.Visible = True
	End Sub
	''' <summary>
	''' Example: _Text1_22 = 1.2, sizes 0.4 and 0.6, TextBox5 = 900 give 0.48, 0.72 and 0.12 + 0.18
	''' = 0.30, which is below both, so item 2 is chosen.
	''' </summary>
	Private Sub uuu()
		'определяем для расчетной нагрузки - расчетная сторона подколонника ==1, в ширину или ==2, в длинну
		Dim zzz1 As Single = Val(_Text1_22.Text) * Val(_Text1_23.Text)
		Dim zzz2 As Single = Val(_Text1_22.Text) * Val(_Text1_24.Text)
		Dim zzz3 As Single = (Val(_Text1_22.Text) - Val(pole.TextBox5.Text) / 1000) * Val(_Text1_23.Text)
		Dim zzz4 As Single = (Val(_Text1_22.Text) - Val(pole.TextBox5.Text) / 1000) * Val(_Text1_24.Text)
		If zzz3 + zzz4 < zzz1 And zzz3 + zzz4 < zzz2 Then
			Option1.Item(2).Checked = True
		Else
			' In these cases the two sizes are swapped before item 1 is chosen, and uuu reads them
			' in that swapped order.
			If zzz1 > zzz2 And zzz3 + zzz4 < zzz1 Then
				Dim ggggg As String
				ggggg = _Text1_23.Text
				_Text1_23.Text = _Text1_24.Text
				_Text1_24.Text = ggggg
			End If
			If zzz1 < zzz2 And zzz3 + zzz4 > zzz2 Then
				Dim ggggg As String
				ggggg = _Text1_23.Text
				_Text1_23.Text = _Text1_24.Text
				_Text1_24.Text = ggggg
			End If
			Option1.Item(1).Checked = True
		End If
	End Sub
	
	
	Private Sub Check5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check5.CheckedChanged
		
	End Sub
	
End Class
End Namespace
