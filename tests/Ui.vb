' Windows Forms on Mono wants one thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives Form1 through its controls, as a user would.</summary>
Module Ui
    Function Open() As Form1
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    Function Box(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Sub Press(f As Form, name As String)
        CType(Box(f, name), Button).PerformClick()
    End Sub

    Sub Fill(f As Form, velocity As String, bore As String, length As String, wall As String, inlet As String, outlet As String)
        Box(f, "velocity").Text = velocity
        Box(f, "anakei").Text = bore
        Box(f, "Lchokusuiro").Text = length
        Box(f, "Tnaiheki").Text = wall
        Box(f, "Tinlet").Text = inlet
        Box(f, "Toutlet").Text = outlet
    End Sub

    Sub Units(f As Form, velocity As Integer, heat_transfer As Integer, Q As Integer)
        CType(Box(f, "unit_velocity"), ComboBox).SelectedIndex = velocity
        CType(Box(f, "unit_heat_transfer"), ComboBox).SelectedIndex = heat_transfer
        CType(Box(f, "unit_Q"), ComboBox).SelectedIndex = Q
    End Sub

    ''' <summary>Answers the next modal file dialog with path, from inside its modal loop.</summary>
    Sub AnswerFileDialog(path As String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.Modal Then
                        t.Stop()
                        For Each c As ComboBox In dialog.Controls.OfType(Of ComboBox)()
                            ' The file name box is the plain ComboBox that takes typing.
                            If c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                        Next
                        dialog.AcceptButton.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        t.Start()
    End Sub
End Module
