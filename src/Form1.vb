''' <summary>
''' Computes the Reynolds number, a length-averaged heat transfer coefficient, the total heat input
''' and the head loss for water in a straight heated pipe, using the inlet, outlet and wall
''' temperatures, the bore diameter, the length and either a velocity or a flow rate typed into the
''' form. calculate_Click drives each run: the *_TextChanged routines parse every box into shared
''' fields and error flags, and the check routines colour bad boxes. The pipe is then split into
''' L_div_num segments, whose local temperature, properties, Nusselt number, coefficient and heat
''' fill Nud_x, h_x and Q_x before being summed. The property polynomials take kelvin, so the parse
''' routines must run before any of them. Settings are saved to and reloaded from a text file of
''' name/value line pairs.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Each input has a value field and an error flag, both set by its *_TextChanged routine.
    ''' Temperatures are held in kelvin (typed value + 273.15), the diameter in metres (typed value
    ''' / 1000), and length and velocity as typed.
    ''' </summary>
    Dim T_naiheki As Single
    Dim T_naiheki_error_flg As Boolean

    Dim T_outlet As Single
    Dim T_outlet_error_flg As Boolean

    Dim T_inlet As Single
    Dim T_inlet_error_flg As Boolean

    Dim d As Single
    Dim d_error_flg As Boolean

    Dim L_chokusuiro As Single
    Dim L_chokusuiro_error_flg As Boolean

    Dim u As Single
    Dim u_error_flg As Boolean

    Dim temp As Single
    ''' <summary>
    ''' Per-segment results indexed 1..L_div_num. Index 0 is sized but never written.
    ''' </summary>
    Dim Nud_x() As Single


    ''' <summary>
    ''' Number of equal segments along the pipe. The arrays are sized from it in Form1_Load, so
    ''' changing it here resizes them.
    ''' </summary>
    Dim L_div_num As Integer = 100
    Dim Re As Single
    Dim Re_error_flg As Boolean
    ''' <summary>
    ''' Threshold on Re. Below it the run uses the constant laminar Nusselt number and the 64/Re
    ''' friction factor, and from it upward the turbulent formulas.
    ''' </summary>
    Dim Re_cr As Integer = 2000
    Dim laminar_flg As Boolean		'// if flg is true then laminar_flow this is laminar mode.
    Dim Pr As Single
    Dim myu As Single
    Dim myu_ratio As Single
    Dim P_index As Integer

    Dim h_x() As Single
    Dim h As Single

    Dim Q_x() As Single
    Dim Q As Single

    Dim head As Single
    Dim i As Integer
    Dim x As Single
    ''' <summary>
    ''' Any value other than "vector" or "mysite" skips the trial notice, the link setup and the
    ''' rounded "約" output.
    ''' </summary>
    Dim demo_state As String = "mysite"
    ''' <summary>
    ''' When True, Load fills the boxes with a sample case, so the calculation runs without typing.
    ''' </summary>
    Dim preset_flg As Boolean = False
    Dim error_flg As Boolean

    Dim setting_file_name As String
    Dim line_num As Integer
    ''' <summary>
    ''' Holds the lines of a loaded settings file. Usable indices run 1..25.
    ''' </summary>
    Dim content(25) As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The boxes start empty, so a first calculation without input trips every parse error
        ' flag.
        Tnaiheki.Text = Nothing
        velocity.Text = Nothing
        Toutlet.Text = Nothing
        Tinlet.Text = Nothing
        anakei.Text = Nothing
        Lchokusuiro.Text = Nothing
        unit_velocity.SelectedIndex = 0
        unit_Q.SelectedIndex = 0
        unit_heat_transfer.SelectedIndex = 0
        ' In trial mode the inquiry and buy links are shown and the free consulting link is
        ' hidden, although it still gets a target below.
        If demo_state = "vector" Or demo_state = "mysite" Then
            MessageWindow.AppendText("これは試用版です。正規版は、小数点以下3桁出力します。" + vbCrLf)
            inquiry.Visible = True
            buy.Visible = True
            free_consulting.Visible = False

            Me.Text = Me.Text + " 試用版"
        End If
        Select Case demo_state
            Case "vector"
                inquiry.Links.Add(0, inquiry.Text.Length, "http://www.vendor.example/feedback/kannai_netsudentatsu.htm?from_vector_user")
                buy.Links.Add(0, buy.Text.Length, "http://www.vendor.example/how-to-order/index.html?kannnai_from_vector_user")
                free_consulting.Links.Add(0, free_consulting.Text.Length, "http://www.vendor.example/feedback/free_consulting.htm?kannai_from_vector_user")

            Case "mysite"
                inquiry.Links.Add(0, inquiry.Text.Length, "http://www.vendor.example/feedback/kannai_netsudentatsu.htm?from_mysite_user")
                buy.Links.Add(0, buy.Text.Length, "http://www.vendor.example/how-to-order/index.html?kannnai_from_mysite_user")
                free_consulting.Links.Add(0, free_consulting.Text.Length, "http://www.vendor.example/feedback/free_consulting.htm?kannai_from_mysite_user")
        End Select

        If preset_flg = True Then
            Tnaiheki.Text = 53.5
            velocity.Text = 1.74
            Toutlet.Text = 52
            Tinlet.Text = 51
            anakei.Text = 8
            Lchokusuiro.Text = 1.55
        End If

        ' The arrays get L_div_num + 1 slots because the loops index from 1 to L_div_num
        ' inclusive.
        ReDim Nud_x(L_div_num)
        ReDim h_x(L_div_num)
        ReDim Q_x(L_div_num)

        MessageWindow.AppendText("ようこそ。速算 管内熱伝達へ" + vbCrLf)
        MessageWindow.AppendText("入力BOX間は、TABキーを押すごとに移動できます。" + vbCrLf)
    End Sub

    '/-------------------------------------------
    '/  Function 		:計算
    '/-------------------------------------------
    Private Sub calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calculate.Click
        ' The window is cleared and the box colours are reset first, so messages and red or blue
        ' marks describe only this run.
        MessageWindow.Clear()
        defolt_color()

        ' The diameter must be parsed (and scaled to metres) before u_unit_convert below, because
        ' the flow-rate conversion divides by the bore area.
        Tnaiheki_TextChanged()
        Tinlet_TextChanged()
        Toutlet_TextChanged()
        U_TextChanged()
        Lchokusuiro_TextChanged()
        anakei_TextChanged()
        ' Cleared before input_Re_check, which is the only place that sets this flag.
        Re_error_flg = False

        ' Runs even when a box failed to parse; the result is discarded in that case because the
        ' blank check stops the calculation.
        u = u_unit_convert(u, d)

        ' Returns True if any of the six parse error flags is set, whatever error_flg holds.
        If input_blank_check(error_flg) = True Then
            MessageWindow.AppendText("入力値が不足しています。" + vbCrLf + "(もしくは、不適切です。)" + vbCrLf)
        Else
            ' Only colours boxes and writes messages. It does not stop the calculation.
            input_T_check()

            ' The laminar or turbulent choice and the Re range checks use a single Re taken at
            ' mid-length. For example, with inlet 51 ℃ and outlet 52 ℃ the local temperature there
            ' is 324.65 K.
            x = L_chokusuiro * 0.5
            Re = d * u / nuu_get(Temp_local_get(x))
            input_Re_check(Re)
            Re_window.Text = "Re=" + Format(Re, "0.000E+00") + vbCrLf

            If Re_error_flg = False Then

                ' The choice is made once and applies to every segment, even though Re_get varies
                ' slightly with x in the turbulent formula.
                If Re < Re_cr Then
                    laminar_flg = True
                    MessageWindow.AppendText("層流として計算します。" + vbCrLf)
                    MessageWindow.AppendText("Re < " + CStr(Re_cr) + vbCrLf)
                Else
                    laminar_flg = False
                    MessageWindow.AppendText("乱流として計算します。" + vbCrLf)
                    MessageWindow.AppendText(CStr(Re_cr) + " < Re" + vbCrLf)
                End If

                For i = 1 To L_div_num Step 1

                    ' Each x is the centre of segment i. For example, with L = 1.55 and 100
                    ' segments, i = 1 gives 0.00775 and i = 100 gives 1.54225.
                    x = (L_chokusuiro / L_div_num) * (i - 1) + L_chokusuiro / (2 * L_div_num)
                    temp = Temp_local_get(x)

                    If laminar_flg = True Then
                        ' Laminar flow uses a fixed Nusselt number, independent of x and of the
                        ' properties.
                        Nud_x(i) = 3.66
                    Else
                        ' Turbulent flow uses 0.023·Re^0.8·Pr^0.4, corrected by (bulk viscosity /
                        ' wall viscosity)^0.14. The wall viscosity is taken at T_naiheki, which is
                        ' already in kelvin.
                        Nud_x(i) = 0.023 * Re_get(x) ^ 0.8 * Pr_get(temp) ^ 0.4 * (myu_get(temp) / myu_get(T_naiheki)) ^ 0.14
                    End If
                Next

                For i = 1 To L_div_num Step 1
                    x = (L_chokusuiro / L_div_num) * (i - 1) + L_chokusuiro / (2 * L_div_num)
                    temp = Temp_local_get(x)
                    ' Converts each Nusselt number to a coefficient with the local conductivity
                    ' and the bore in metres.
                    h_x(i) = ramda_get(temp) * Nud_x(i) / d
                Next

                'h=sum(h_x(i)*pi*d*L_chokusuiro/L_div_num,i=1,L_div_num)/(L_chokusuiro*pi*d)
                h = 0
                ' Each segment's coefficient is weighted by its wall area π·d·ΔL. Dividing by the
                ' whole area π·d·L then gives the plain mean of h_x, because all segments are
                ' equal.
                For i = 1 To L_div_num Step 1
                    h = h + (h_x(i) * 3.14 * d * (L_chokusuiro / L_div_num))
                Next
                h = h / (L_chokusuiro * (3.14 * d))

                ' Conversion happens after averaging, and Q below is built from the unconverted
                ' h_x. Both totals are therefore computed in W-based units before display
                ' conversion.
                h = h_unit_convert(h)


                heat_transfer.Text = Format(h, "0.000E+00")
                ' Trial mode overwrites the three-decimal result with a one-decimal approximation.
                If demo_state = "vector" Or demo_state = "mysite" Then
                    heat_transfer.Text = "約" + Format(h, "0.0e+00")
                End If


                ' Each segment's heat is its coefficient times the wall-to-bulk temperature
                ' difference times its wall area. A wall cooler than the local water gives a
                ' negative contribution.
                For i = 1 To L_div_num Step 1
                    x = (L_chokusuiro / L_div_num) * (i - 1) + L_chokusuiro / (2 * L_div_num)
                    ' //Q=h*Area*deltaT
                    Q_x(i) = h_x(i) * (T_naiheki - Temp_local_get(x))
                    Q_x(i) = Q_x(i) * 3.14 * d * (L_chokusuiro / L_div_num)
                Next
                Q = 0
                For i = 1 To L_div_num
                    Q = Q + Q_x(i)
                Next
                ' Q is summed in W first, so the unit choice only scales the final total.
                Q = Q_unit_convert(Q)
                Q_kcal_h.Text = Format(Q, "0.000E+00")
                If demo_state = "vector" Or demo_state = "mysite" Then
                    Q_kcal_h.Text = "約" + Format(Q, "0.0e+00")
                End If


                ' The same mid-length point as Re, so Re_get_from_T(temp) here equals Re.
                temp = Temp_local_get(L_chokusuiro / 2)

                ' Head loss is friction factor · (L/d) · u²/(2g), with g = 9.81. The branch picks
                ' the friction factor from Re.
                If Re < Re_cr Then
                    '//			层流
                    head = 64 * Re_get_from_T(temp) ^ (-1) * (L_chokusuiro * u ^ 2) / (2 * d * 9.81)
                    MessageWindow.AppendText("損失水頭計算に層流条件を適用" + vbCrLf)
                End If

                ' Re equal to exactly 10^5 falls only in this branch, because the next one
                ' requires Re strictly above 10^5.
                If Re_cr <= Re And Re <= 10 ^ 5 Then
                    '//			紊流（入力時に、Re>10^7でエラー設定してある。）
                    '//	    Re<10^5	入力された範囲をはずした場合にはこちらのロジックで
                    '//			計算される。
                    head = 0.3164 * Re_get_from_T(temp) ^ (-0.25) * (L_chokusuiro * u ^ 2) / (2 * d * 9.81)
                    MessageWindow.AppendText("損失水頭計算にブラジウスの式を適用" + vbCrLf)
                    MessageWindow.AppendText(CStr(Re_cr) + " <= Re <= 10^5" + vbCrLf)
                End If

                If 10 ^ 5 < Re And Re < 10 ^ 6 Then
                    '//			紊流
                    head = (0.0054 + 0.3968 * Re_get_from_T(temp) ^ (-0.3)) * (L_chokusuiro * u ^ 2) / (2 * d * 9.81)
                    MessageWindow.AppendText("損失水頭計算にヘルマンの式を適用" + vbCrLf)
                    MessageWindow.AppendText("10^5 < Re < 10^6" + vbCrLf)
                End If

                Headloss.Text = Format(head, "0.000E+00")
                If demo_state = "vector" Or demo_state = "mysite" Then
                    Headloss.Text = "約" + Format(head, "0.0e+00")
                End If
                ' No head loss formula covers Re from 10^6, so no value is shown there.
                If 10 ^ 6 <= Re Then
                    Headloss.Text = ""
                End If

            End If
        End If
    End Sub

    Private Sub save_setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_setting.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            setting_file_name = SaveFileDialog1.FileName

            Try
                ' VB file number 1 is shared with load_setting_Click. The Catch also closes it, so
                ' a failed write does not leave the number open.
                FileOpen(1, setting_file_name, OpenMode.Output)

                PrintLine(1, "velocity")
                PrintLine(1, velocity.Text)
                PrintLine(1, "unit_velocity")
                PrintLine(1, unit_velocity.Text)
                PrintLine(1, "anakei")
                PrintLine(1, anakei.Text)
                PrintLine(1, "Lchokusuiro")
                PrintLine(1, Lchokusuiro.Text)
                PrintLine(1, "Tnaiheki")
                PrintLine(1, Tnaiheki.Text)
                PrintLine(1, "Tinlet")
                PrintLine(1, Tinlet.Text)
                PrintLine(1, "Toutlet")
                PrintLine(1, Toutlet.Text)
                PrintLine(1, "unit_heat_transfer")
                PrintLine(1, unit_heat_transfer.Text)
                PrintLine(1, "unit_Q")
                PrintLine(1, unit_Q.Text)

                FileClose(1)

                MessageWindow.AppendText("現在の設定、入力内容を保存しました。" + vbCrLf + vbCrLf)
            Catch
                FileClose(1)
                MessageWindow.AppendText(vbCrLf + "保存に失敗しました。" + vbCrLf)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file first and only then fills the boxes, so a read error leaves the form
    ''' unchanged.
    ''' </summary>
    Private Sub load_setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_setting.Click


        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            setting_file_name = OpenFileDialog1.FileName
            Try
                FileOpen(1, setting_file_name, OpenMode.Input)

                line_num = 0

                ' line_num is raised before storing, so content is filled from index 1 and the
                ' first value sits at content(2). A file longer than 25 lines runs past
                ' content(25) and ends in the Catch, which closes the file and stops the load.
                Do Until EOF(1)
                    line_num = line_num + 1
                    content(line_num) = LineInput(1)
                Loop

                FileClose(1)
            Catch
                FileClose(1)
                MessageWindow.AppendText(vbCrLf + "read parameters file error" + vbCrLf)
                Exit Sub
            End Try

            ' Each item has its own Try, so a missing or non-numeric line skips only that box and
            ' the rest still load.
            Try
                unit_velocity.Text = content(4)
            Catch

            End Try
            Try
                unit_heat_transfer.Text = content(16)
            Catch

            End Try
            Try
                unit_Q.Text = content(18)
            Catch

            End Try


            ' The value is converted to Single and back to text, so a non-numeric line throws and
            ' leaves that box as it was.
            Try
                velocity.Text = CSng(content(2))
            Catch

            End Try
            Try
                anakei.Text = CSng(content(6))
            Catch

            End Try
            Try
                Lchokusuiro.Text = CSng(content(8))
            Catch

            End Try
            Try
                Tnaiheki.Text = CSng(content(10))
            Catch

            End Try
            Try
                Tinlet.Text = CSng(content(12))
            Catch

            End Try
            Try
                Toutlet.Text = CSng(content(14))
            Catch

            End Try


            MessageWindow.AppendText("現在の設定、入力内容を取り込みました。" + vbCrLf + vbCrLf)
        End If

    End Sub

    ''' <summary>
    ''' Converts the W/(m²·℃) result for the selected unit. For the kcal unit the factor is 3.6 ×
    ''' 0.2389, so 1000 becomes 860.04. An item matching neither case returns 0.
    ''' </summary>
    Private Function h_unit_convert(ByVal h As Single) As Single
        Dim h_unit As String = unit_heat_transfer.SelectedItem
        Select Case h_unit
            Case "(Kcal/(m^2・h・℃))"
                h_unit_convert = h * 3.6 * 0.2389
            Case "(Ｗ/ｍ^2℃)"
                h_unit_convert = h
        End Select
        Return h_unit_convert
    End Function

    ''' <summary>
    ''' Same factor as h_unit_convert: 1000 W becomes 860.04 in the kcal/h unit.
    ''' </summary>
    Private Function Q_unit_convert(ByVal Q As Single) As Single
        Dim Q_unit As String = unit_Q.SelectedItem
        Select Case Q_unit
            Case "(Kcal/h)"
                Q_unit_convert = Q * 3.6 * 0.2389
            Case "(W)"
                Q_unit_convert = Q
        End Select
        Return Q_unit_convert
    End Function

    ''' <summary>
    ''' A flow rate in L/min becomes m³/s (× 0.001 / 60) and is divided by the bore area π(d/2)².
    ''' For example, 10 L/min in an 8 mm bore gives about 3.32 m/s. d must already be in metres.
    ''' </summary>
    Private Function u_unit_convert(ByVal u As Single, ByVal d As Single) As Single
        Dim u_unit As String
        u_unit = unit_velocity.SelectedItem
        Select Case u_unit
            Case "流速(m/sec)"
                u_unit_convert = u
            Case "流量(L/min)"
                u_unit_convert = u * 0.001 / (60 * 3.14 * (d / 2) ^ 2)
        End Select

        Return u_unit_convert
    End Function

    ''' <summary>
    ''' The result depends only on the six parse flags. A box holding 0 also counts as missing,
    ''' because each parse routine flags a zero value.
    ''' </summary>
    Private Function input_blank_check(ByVal error_flg As Boolean) As Boolean
        Dim A As Boolean
        If T_inlet_error_flg = True Or T_outlet_error_flg = True Or T_naiheki_error_flg = True Or L_chokusuiro_error_flg = True Or d_error_flg = True Or u_error_flg = True Then
            A = True
        Else
            A = False
        End If
        Return A
    End Function

    ''' <summary>
    ''' Only Re below 1000 or above 10^7 stops the calculation. From 10^6 to 10^7 the boxes are
    ''' coloured, but the heat results are still computed and the head loss box is blanked later.
    ''' </summary>
    Private Sub input_Re_check(ByVal Re As Single)

        If Re < 1000 Then
            MessageWindow.AppendText("計算条件の適用Re数を下回りました。" + vbCrLf + "(1×10^3 <= Re < 1×10^6)" + vbCrLf + "流速か、穴径を大きく設定してください。" + vbCrLf)
            anakei.BackColor = Color.Red
            velocity.BackColor = Color.Red
            Re_error_flg = True

        End If

        If Re >= (1 * 10 ^ 6) Then
            MessageWindow.AppendText("損失水頭計算の適用Re数を超えました。" + vbCrLf + "(1×10^3 <= Re < 1×10^6)" + vbCrLf + "流速か、穴径を小さく設定してください。" + vbCrLf)
            anakei.BackColor = Color.Red
            velocity.BackColor = Color.Red

        End If

        If Re > (1 * 10 ^ 7) Then
            MessageWindow.AppendText("熱伝達係数計算の適用Re数を超えました。" + vbCrLf + "(1×10^3 < Re < 1×10^7)" + vbCrLf + "流速か、穴径を小さく設定してください。" + vbCrLf)
            anakei.BackColor = Color.Red
            velocity.BackColor = Color.Red
            Re_error_flg = True
        End If

    End Sub

    ''' <summary>
    ''' Limits are in kelvin, so 273.15 + 146.85 = 420 K is the upper bound. These checks only
    ''' colour boxes and never set error flags.
    ''' </summary>
    Private Sub input_T_check()

        If T_naiheki > 273.15 + 146.85 Then
            MessageWindow.AppendText("内壁温度入力は、146.85℃未満に設定願います。" + vbCrLf)
            Tnaiheki.BackColor = Color.Red

        End If
        If T_inlet > 273.15 + 146.85 Then
            MessageWindow.AppendText("水路入口温度は、146.85℃未満に設定願います。" + vbCrLf)
            Tinlet.BackColor = Color.Red

        End If
        If T_outlet > 273.15 + 146.85 Then
            MessageWindow.AppendText("水路出口温度は、146.85℃未満に設定願います。" + vbCrLf)
            Toutlet.BackColor = Color.Red

        End If
        If T_naiheki < 273.15 Then
            MessageWindow.AppendText("温度入力は、0℃以上に設定願います。" + vbCrLf)
            Tnaiheki.BackColor = Color.Blue

        End If
        If T_inlet < 273.15 Then
            MessageWindow.AppendText("温度入力は、0℃以上に設定願います。" + vbCrLf)
            Tinlet.BackColor = Color.Blue

        End If
        If T_outlet < 273.15 Then
            MessageWindow.AppendText("温度入力は、0℃以上に設定願います。" + vbCrLf)
            Toutlet.BackColor = Color.Blue

        End If
        ' Later checks can recolour a box set by an earlier one. If both of the last two
        ' conditions hold, Toutlet ends blue.
        If T_outlet <= T_inlet Then
            MessageWindow.AppendText("水路出口温度は、水路入口温度より高く設定願います。" + vbCrLf)

            Tinlet.BackColor = Color.Blue
            Toutlet.BackColor = Color.Red

        End If
        If T_naiheki < T_outlet Then
            MessageWindow.AppendText("水路内壁温度は、水路出口温度より高く設定願います。" + vbCrLf)
            Toutlet.BackColor = Color.Blue
            Tnaiheki.BackColor = Color.Red

        End If
    End Sub

    ''' <summary>
    ''' Only the six input boxes are reset. The result boxes keep their previous text until
    ''' overwritten.
    ''' </summary>
    Private Sub defolt_color()
        Tinlet.BackColor = Color.White
        Toutlet.BackColor = Color.White
        Tnaiheki.BackColor = Color.White
        Lchokusuiro.BackColor = Color.White
        anakei.BackColor = Color.White
        velocity.BackColor = Color.White
    End Sub

    Private Function input_negative_check(ByVal temp As Single) As Single
        Dim ans As Single
        If temp < 0 Then
            MessageWindow.AppendText("入力値は、正数に設定願います。" & vbCrLf)
        End If
        Return ans
    End Function

    ''' <summary>
    ''' Linear temperature profile from T_inlet at x = 0 to T_outlet at x = L_chokusuiro. For
    ''' example, 324.15 K and 325.15 K over 1.55 m give 324.65 K at x = 0.775.
    ''' </summary>
    Private Function Temp_local_get(ByVal x As Single) As Single
        Temp_local_get = T_inlet + (T_outlet - T_inlet) / L_chokusuiro * x
    End Function

    '//	萩原式を使用/////////////////////////////////////////////
    '//	入力温度範囲 減圧0~146.85℃ (10^3 < Re < 10^7)/////////////

    Private Function myu_get(ByVal temp As Single) As Single
        ' Sixth-degree polynomial in kelvin. It is used only as a bulk-to-wall ratio in the
        ' turbulent Nusselt formula.
        myu_get = (9.3521017 * 10 ^ -16) * temp ^ 6 - _
        (2.0621517 * 10 ^ -12) * temp ^ 5 + _
        (1.8935869 * 10 ^ -9) * temp ^ 4 - _
        (9.2720382 * 10 ^ -7) * temp ^ 3 + _
        (2.5546797 * 10 ^ -4) * temp ^ 2 - _
        (3.7580719 * 10 ^ -2) * temp ^ 1 + _
        2.3086621


    End Function
    Private Function nuu_get(ByVal temp As Single) As Single
        ' Sixth-degree polynomial in kelvin. It is the divisor in every Re calculation, so a
        ' temperature far outside the stated range can make Re meaningless.
        nuu_get = (9.4582051 * 10 ^ -19) * temp ^ 6 - _
        (2.0855628 * 10 ^ -15) * temp ^ 5 + _
        (1.915049 * 10 ^ -12) * temp ^ 4 - _
        (9.3766405 * 10 ^ -10) * temp ^ 3 + _
        (2.5832521 * 10 ^ -7) * temp ^ 2 - _
        (3.7995092 * 10 ^ -5) * temp ^ 1 + _
        (2.3335622 * 10 ^ -3)


    End Function


    Private Function Pr_get(ByVal temp As Single) As Single
        ' Sixth-degree polynomial in kelvin. Its large alternating coefficients make the result
        ' very sensitive to the input, so callers must pass kelvin, not ℃.
        Pr_get = (3.90625 * 10 ^ -11) * temp ^ 6 - _
        (8.4951923 * 10 ^ -8) * temp ^ 5 + _
        (7.6805188 * 10 ^ -5) * temp ^ 4 - _
        (3.6953413 * 10 ^ -2) * temp ^ 3 + _
        (9.9801618 * 10 ^ 0) * temp ^ 2 - _
        (1.4347926 * 10 ^ 3) * temp ^ 1 + _
        (8.5805811 * 10 ^ 4)


    End Function

    Private Function ramda_get(ByVal temp As Single) As Single
        ' Sixth-degree polynomial in kelvin. It supplies the conductivity that turns each
        ' segment's Nusselt number into h_x.
        ramda_get = (1.842732 * 10 ^ -15) * temp ^ 6 - _
        (3.8126771 * 10 ^ -12) * temp ^ 5 + _
        (3.2018747 * 10 ^ -9) * temp ^ 4 - _
        (1.378975 * 10 ^ -6) * temp ^ 3 + _
        (3.0771338 * 10 ^ -4) * temp ^ 2 - _
        (2.9043363 * 10 ^ -2) * temp ^ 1 + _
        (8.4799704 * 10 ^ -1)

    End Function


    Private Function Re_get(ByVal x As Single) As Single
        ' Local Re at position x, using the global d and the already converted u. It is called per
        ' segment in the turbulent loop.
        Re_get = d * u / nuu_get(Temp_local_get(x))
    End Function


    Private Function Re_get_from_T(ByVal temp As Single) As Single
        ' Same as Re_get but takes a temperature directly. The head loss formulas pass the
        ' mid-length temperature to it.
        Re_get_from_T = d * u / nuu_get(temp)
    End Function

    Private Sub Tnaiheki_TextChanged()
        ' The preset 1 survives only when parsing throws, and the error flag already marks the run
        ' as invalid.
        T_naiheki = 1
        T_naiheki_error_flg = False
        Tnaiheki.BackColor = Color.White

        Try
            ' Implicit string-to-Single conversion. Empty or non-numeric text throws and is caught
            ' below.
            T_naiheki = Tnaiheki.Text
        Catch ex As Exception
            T_naiheki_error_flg = True
            MessageWindow.AppendText("内壁温度は数字のみ有効です。" + vbCrLf)
            Tnaiheki.BackColor = Color.Red
        End Try

        ' Nothing compares as 0 for Single, so a typed 0 ℃ is also flagged.
        If T_naiheki = Nothing Then
            T_naiheki_error_flg = True
        End If

        ' Converts to kelvin even after an error, so the field always holds a kelvin-scaled
        ' number.
        T_naiheki = T_naiheki + 273.15
    End Sub


    ''' <summary>
    ''' Same parse, zero check and kelvin shift as Tnaiheki_TextChanged, applied to the inlet box.
    ''' </summary>
    Private Sub Tinlet_TextChanged()

        T_inlet = 1
        T_inlet_error_flg = False
        Tinlet.BackColor = Color.White

        Try
            T_inlet = Tinlet.Text
        Catch ex As Exception

            T_inlet_error_flg = True
            MessageWindow.AppendText("入口温度は数字のみ有効です。" + vbCrLf)
            Tinlet.BackColor = Color.Red
        End Try

        If T_inlet = Nothing Then
            T_inlet_error_flg = True
        End If

        T_inlet = T_inlet + 273.15
    End Sub

    ''' <summary>
    ''' Same pattern for the outlet box. Temp_local_get needs both inlet and outlet in kelvin.
    ''' </summary>
    Private Sub Toutlet_TextChanged()
        T_outlet = 1
        T_outlet_error_flg = False
        Toutlet.BackColor = Color.White

        Try
            T_outlet = Toutlet.Text
        Catch ex As Exception
            T_outlet_error_flg = True
            MessageWindow.AppendText("出口温度は数字のみ有効です。" + vbCrLf)
            Toutlet.BackColor = Color.Red
        End Try

        If T_outlet = Nothing Then
            T_outlet_error_flg = True
        End If

        T_outlet = T_outlet + 273.15
    End Sub

    Private Sub anakei_TextChanged()

        d = 1
        d_error_flg = False
        anakei.BackColor = Color.White

        Try
            d = anakei.Text
        Catch ex As Exception
            d_error_flg = True
            MessageWindow.AppendText("水路内径は数字のみ有効です。" + vbCrLf)
            anakei.BackColor = Color.Red
        End Try

        If d = Nothing Then
            d_error_flg = True
        End If
        ' Millimetres to metres, for example 8 becomes 0.008. The zero check runs before scaling.
        d = d / 1000
    End Sub

    ''' <summary>
    ''' The length is used as typed, without unit scaling. A zero length is flagged, which also
    ''' keeps Temp_local_get from dividing by it.
    ''' </summary>
    Private Sub Lchokusuiro_TextChanged()
        L_chokusuiro = 1
        L_chokusuiro_error_flg = False
        Lchokusuiro.BackColor = Color.White

        Try
            L_chokusuiro = Lchokusuiro.Text
        Catch ex As Exception
            L_chokusuiro_error_flg = True
            MessageWindow.AppendText("水路長さは数字のみ有効です。" + vbCrLf)
            Lchokusuiro.BackColor = Color.Red
        End Try

        If L_chokusuiro = Nothing Then
            L_chokusuiro_error_flg = True
        End If
    End Sub

    ''' <summary>
    ''' The velocity is stored as typed. calculate_Click later passes it through u_unit_convert,
    ''' which may reinterpret it as a flow rate.
    ''' </summary>
    Private Sub U_TextChanged()
        u = 1
        u_error_flg = False
        velocity.BackColor = Color.White


        Try
            u = velocity.Text
        Catch ex As Exception
            u_error_flg = True
            MessageWindow.AppendText("冷却水流速は数字のみ有効です。" + vbCrLf)
            velocity.BackColor = Color.Red
        End Try

        If u = Nothing Then
            u_error_flg = True
        End If
    End Sub

    Private Sub inquiry_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles inquiry.LinkClicked
        ' Opens the target stored for the clicked link. Targets are added in Form1_Load only in
        ' the two trial modes.
        System.Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

    Private Sub buy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles buy.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

    Private Sub free_consulting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles free_consulting.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

End Class
