''' <summary>
''' Checks the main form's behaviour end to end by driving it only through its controls with the
''' helpers in Ui: opening it, filling the six input boxes, choosing units, pressing buttons and
''' reading the result and message boxes. Each test opens a fresh form, so no state carries over
''' between tests. The save and load tests also use temporary files, and they queue an answer for
''' the file dialog before pressing the button that opens it.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub Start_opens_the_trial_window()
        Using f = Open()
            ' The caption and the welcome text must match exactly, line breaks included, so any
            ' change to the start-up wording breaks this test.
            Assert.Equal("速算 管内熱伝達 v.1.1 試用版", f.Text)
            Assert.Equal("これは試用版です。正規版は、小数点以下3桁出力します。" & vbCrLf & "ようこそ。速算 管内熱伝達へ" & vbCrLf & "入力BOX間は、TABキーを押すごとに移動できます。" & vbCrLf, Box(f, "MessageWindow").Text)
            ' All six inputs start empty, so nothing can be calculated until the user fills them
            ' in.
            For Each name In {"velocity", "anakei", "Lchokusuiro", "Tnaiheki", "Tinlet", "Toutlet"}
                Assert.Equal("", Box(f, name).Text)
            Next
            ' Index 0 is the default for every unit box; the save test shows that index 1 means
            ' m/sec and kcal units.
            For Each name In {"unit_velocity", "unit_heat_transfer", "unit_Q"}
                Assert.Equal(0, CType(Box(f, name), ComboBox).SelectedIndex)
            Next
            Dim inquiry = CType(Box(f, "inquiry"), LinkLabel), buy = CType(Box(f, "buy"), LinkLabel)
            Assert.True(inquiry.Visible And buy.Visible)
            ' Only the two links are shown at start; the consulting control stays hidden.
            Assert.False(Box(f, "free_consulting").Visible)
            Assert.Equal("http://www.vendor.example/feedback/kannai_netsudentatsu.htm?from_mysite_user", inquiry.Links(0).LinkData)
            Assert.Equal("http://www.vendor.example/how-to-order/index.html?kannnai_from_mysite_user", buy.Links(0).LinkData)
        End Using
    End Sub

    <Fact>
    Public Sub Calculate_turbulent_from_flow_rate()
        Using f = Open()
            ' Fill takes its values in this order: velocity or flow, bore, length, wall
            ' temperature, inlet temperature, outlet temperature.
            Fill(f, "1.74", "8", "1.55", "53.5", "51", "52")
            Press(f, "calculate")
            ' Re is shown with four significant digits and a trailing line break, while each
            ' result below has two digits and the 約 prefix, as the trial notice at start says.
            Assert.Equal("Re=8.551E+03" & vbCrLf, Box(f, "Re_window").Text)
            Assert.Equal("約4.3e+03", Box(f, "heat_transfer").Text)
            Assert.Equal("約3.3e+02", Box(f, "Q_kcal_h").Text)
            Assert.Equal("約1.1e-01", Box(f, "Headloss").Text)
            Assert.Contains("乱流として計算します。", Box(f, "MessageWindow").Text)
            Assert.Contains("損失水頭計算にブラジウスの式を適用", Box(f, "MessageWindow").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Calculate_in_velocity_and_kcal_units()
        Using f = Open()
            ' Sets every unit box to index 1, so the same calculation runs with velocity input and
            ' kcal outputs.
            Units(f, 1, 1, 1)
            Fill(f, "0.9", "10", "2", "80", "20", "30")
            Press(f, "calculate")
            Assert.Equal("約4.5e+03", Box(f, "heat_transfer").Text)
            Assert.Equal("約1.6e+04", Box(f, "Q_kcal_h").Text)
            Assert.Equal("約2.6e-01", Box(f, "Headloss").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Calculate_laminar()
        Using f = Open()
            Units(f, 1, 0, 0)
            Fill(f, "0.15", "10", "2", "40", "20", "30")
            Press(f, "calculate")
            ' With the same temperatures, the expected Re values grow in step with velocity times
            ' bore: 0.15×10 gives 1.679E+03, and 2×100, which is 133⅓ times larger, gives
            ' 2.239E+05.
            Assert.Equal("Re=1.679E+03" & vbCrLf, Box(f, "Re_window").Text)
            Assert.Equal("約2.2e+02", Box(f, "heat_transfer").Text)
            Assert.Equal("約2.1e+02", Box(f, "Q_kcal_h").Text)
            Assert.Equal("約8.7e-03", Box(f, "Headloss").Text)
            Assert.Contains("層流として計算します。", Box(f, "MessageWindow").Text)
            Assert.Contains("損失水頭計算に層流条件を適用", Box(f, "MessageWindow").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Calculate_above_Re_10_5_takes_the_other_head_loss_formula()
        Using f = Open()
            Units(f, 1, 0, 0)
            Fill(f, "2", "100", "2", "40", "20", "30")
            Press(f, "calculate")
            ' This Re lies above 10^5, so head loss switches from the Blasius wording seen in the
            ' turbulent test to the other formula.
            Assert.Equal("Re=2.239E+05" & vbCrLf, Box(f, "Re_window").Text)
            Assert.Equal("約6.2e-02", Box(f, "Headloss").Text)
            Assert.Contains("損失水頭計算にヘルマンの式を適用", Box(f, "MessageWindow").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Input_checks_that_stop_the_run()
        Using f = Open()
            Fill(f, "abc", "8", "1.55", "53.5", "51", "52")
            Press(f, "calculate")
            ' Non-numeric input turns the box red and stops the run, and Re_window keeps its
            ' placeholder text.
            Assert.Equal(Color.Red, Box(f, "velocity").BackColor)
            Assert.Equal("冷却水流速は数字のみ有効です。" & vbCrLf & "入力値が不足しています。" & vbCrLf & "(もしくは、不適切です。)" & vbCrLf, Box(f, "MessageWindow").Text)
            Assert.Equal("Re 数", Box(f, "Re_window").Text)

            Units(f, 1, 0, 0)
            ' The same form is reused. A velocity of 0.05 is a third of the laminar case, which
            ' gives Re near 560, and this stops the run with both inputs that feed Re marked red.
            Fill(f, "0.05", "10", "2", "40", "20", "30")
            Press(f, "calculate")
            Assert.StartsWith("計算条件の適用Re数を下回りました。", Box(f, "MessageWindow").Text)
            Assert.Equal(Color.Red, Box(f, "velocity").BackColor)
            Assert.Equal(Color.Red, Box(f, "anakei").BackColor)
            Assert.Equal("熱伝達率", Box(f, "heat_transfer").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Input_checks_that_let_the_run_go_on()
        Using f = Open()
            Units(f, 1, 0, 0)
            ' With an outlet below the inlet and Re of 2.239E+06, the run warns but still produces
            ' results: the inlet turns blue, and the outlet and the Re inputs turn red.
            Fill(f, "10", "200", "2", "40", "30", "20")
            Press(f, "calculate")
            Assert.Equal("Re=2.239E+06" & vbCrLf, Box(f, "Re_window").Text)
            Assert.StartsWith("水路出口温度は、水路入口温度より高く設定願います。" & vbCrLf & "損失水頭計算の適用Re数を超えました。" & vbCrLf & "(1×10^3 <= Re < 1×10^6)", Box(f, "MessageWindow").Text)
            Assert.Equal(Color.Blue, Box(f, "Tinlet").BackColor)
            Assert.Equal(Color.Red, Box(f, "Toutlet").BackColor)
            Assert.Equal(Color.Red, Box(f, "velocity").BackColor)
            Assert.Equal(Color.Red, Box(f, "anakei").BackColor)
            Assert.Equal("約1.8e+04", Box(f, "heat_transfer").Text)
            Assert.Equal("約3.4e+05", Box(f, "Q_kcal_h").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Save_settings_writes_name_and_value_lines()
        Dim file_name = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Using f = Open()
            Units(f, 1, 1, 1)
            Fill(f, "0.9", "10", "2", "80", "20", "30")
            ' The answer must be queued before the press, because the press blocks inside the
            ' modal dialog until the timer answers it.
            AnswerFileDialog(file_name)
            Press(f, "save_setting")
            ' The file holds alternating name and value lines, and the units are stored as their
            ' display text rather than their index.
            Assert.Equal({"velocity", "0.9", "unit_velocity", "流速(m/sec)", "anakei", "10", "Lchokusuiro", "2", "Tnaiheki", "80", "Tinlet", "20", "Toutlet", "30", "unit_heat_transfer", "(Kcal/(m^2・h・℃))", "unit_Q", "(Kcal/h)"}, File.ReadAllLines(file_name))
            Assert.EndsWith("現在の設定、入力内容を保存しました。" & vbCrLf & vbCrLf, Box(f, "MessageWindow").Text)
        End Using
        File.Delete(file_name)
    End Sub

    <Fact>
    Public Sub Load_settings_fills_units_and_boxes_and_keeps_a_box_with_a_bad_value()
        Dim file_name = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Dim long_name = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        File.WriteAllLines(file_name, {"velocity", "1.74", "unit_velocity", "流速(m/sec)", "anakei", "abc", "Lchokusuiro", "1.55", "Tnaiheki", "53.5", "Tinlet", "51", "Toutlet", "52", "unit_heat_transfer", "(Kcal/(m^2・h・℃))", "unit_Q", "(Kcal/h)"})
        Using f = Open()
            ' The file holds "abc" for anakei, so the box keeps this 8 instead of taking the bad
            ' value.
            Box(f, "anakei").Text = "8"
            AnswerFileDialog(file_name)
            Press(f, "load_setting")
            For Each name In {"unit_velocity", "unit_heat_transfer", "unit_Q"}
                ' The saved unit texts bring every unit box back to index 1.
                Assert.Equal(1, CType(Box(f, name), ComboBox).SelectedIndex)
            Next
            Assert.Equal({"1.74", "8", "1.55", "53.5", "51", "52"}, {"velocity", "anakei", "Lchokusuiro", "Tnaiheki", "Tinlet", "Toutlet"}.Select(Function(name) Box(f, name).Text))
            Assert.EndsWith("現在の設定、入力内容を取り込みました。" & vbCrLf & vbCrLf, Box(f, "MessageWindow").Text)

            ' A file longer than 25 lines fails to load, and the next file still loads.
            File.WriteAllLines(long_name, Enumerable.Repeat("1", 26))
            AnswerFileDialog(long_name)
            Press(f, "load_setting")
            ' This file lists only velocity, so only that box changes, from 1.74 to 2.5.
            File.WriteAllLines(file_name, {"velocity", "2.5"})
            AnswerFileDialog(file_name)
            Press(f, "load_setting")
            Assert.Equal("2.5", Box(f, "velocity").Text)
        End Using
        File.Delete(file_name)
        File.Delete(long_name)
    End Sub
End Class
