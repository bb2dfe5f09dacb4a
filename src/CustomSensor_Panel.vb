''' <summary>
''' Edits a custom sensor table and writes it to the device over serial. The table is a temperature
''' range Tmin to Tmax, a step, and one value per point in a 15 x 10 grid, so it holds up to 150
''' points. Editing Tmin or Tmax rebuilds the list of allowed steps in StepPopulate. Choosing a step
''' runs SelectedStep, which locks the unused cells, and ChangeTemperatureScale, which relabels the
''' headers. SaveCustomOnModule runs MonotonicityCheck before WriteOnMod. CurrentSelectedIndex is
''' shared by the two step-box handlers so that a change made by code relays the grid at once, while
''' a user's pick needs confirming first.
''' </summary>
Public Class CustomSensor_Panel

    ''' <summary>
    ''' Index of the last step that was accepted. SelectionChangeCommitted compares the user's pick
    ''' with it, and SelectedIndexChanged relays the grid only when the new index equals it.
    ''' </summary>
    Public CurrentSelectedIndex As Integer = 0

    Private Sub CustomSensor_Panel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCustom()
    End Sub


    ''' <summary>
    ''' Function which is used in order to Initialize the datagrid which is used for the custom sensor configuration
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadCustom()

        Dim p, w As Integer

        ' The grid is built only while it has no rows, so loading the panel again keeps the values
        ' already entered.
        If dgvCustomC.Rows.Count = 0 Then
            dgvCustomC.Rows.Clear()
            dgvCustomC.Columns.Clear()

            'Creation of column for Data-Gridview
            For p = 0 To 9
                ' Initial headers come from ToStringFormat with one decimal, for example p = 3
                ' gives "3.0°C". ChangeTemperatureScale replaces them once a step is chosen.
                dgvCustomC.Columns.Add(p, ToStringFormat(p, 1) & "°C")
                dgvCustomC.Columns(p).Width = 50
                dgvCustomC.Columns(p).SortMode = DataGridViewColumnSortMode.NotSortable
            Next p

            'Creation of row of Data-Gridvie
            For w = 0 To 14
                ' 15 rows of 10 columns give the 150 cells that StepPopulate's point limit and
                ' SelectedStep's loop both rely on.
                dgvCustomC.Rows.Add()
            Next w
        End If
    End Sub

    ''' <summary>
    ''' Every value is sent the same way: CustomAddr and CustomData are set, sEpWrite is set to
    ''' &amp;H5, then the three are sent in the order address, data, command. The address map is 0
    ''' for the sensor kind index, 1 for Tmin, 2 for Tmax, 3 for Tstep, and 4 onward for the table,
    ''' two words per point.
    ''' </summary>
    Friend Sub WriteOnMod()
        'This sub write on  memory the custom sensor table
        '

        Dim p, w, LbC, HbC, LowWord, CellScale, HighWord, Tmin, Tmax, Tstep As Integer

        ' CInt raises an exception on text that is not numeric. These fields must therefore hold
        ' integers before the call; SaveCustomOnModule reaches here only after MonotonicityCheck
        ' has passed.
        Tmin = CInt(txtTmin.Text)
        Tmax = CInt(txtTmax.Text)
        Tstep = CInt(CB_Step.Text)

        'This part write on EE
        '***********************************************
        D5072Info.ConfigInfo.CustomAddr.value = &H0
        D5072Info.ConfigInfo.CustomData.value = cbxCustom.SelectedIndex
        D5072Info.ConfigInfo.sEpWrite.value = &H5
        D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
        D5072Info.ConfigInfo.CustomData.WriteToSerial()
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

        'Tmin
        D5072Info.ConfigInfo.CustomAddr.value = &H1
        ' A negative temperature is stored as a 16-bit two's complement word: Tmin = -40 is sent
        ' as 65496.
        If Tmin >= 0 Then
            D5072Info.ConfigInfo.CustomData.value = Tmin
        Else
            D5072Info.ConfigInfo.CustomData.value = Tmin + 65536
        End If
        D5072Info.ConfigInfo.sEpWrite.value = &H5
        D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
        D5072Info.ConfigInfo.CustomData.WriteToSerial()
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

        'Tmax
        D5072Info.ConfigInfo.CustomAddr.value = &H2
        If Tmax >= 0 Then
            D5072Info.ConfigInfo.CustomData.value = Tmax
        Else
            D5072Info.ConfigInfo.CustomData.value = Tmax + 65536
        End If
        D5072Info.ConfigInfo.sEpWrite.value = &H5
        D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
        D5072Info.ConfigInfo.CustomData.WriteToSerial()
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

        'Tstep
        D5072Info.ConfigInfo.CustomAddr.value = &H3
        ' Tstep comes from the divisors offered by StepPopulate, so it is at least 1 and needs no
        ' wrapping.
        D5072Info.ConfigInfo.CustomData.value = Tstep
        D5072Info.ConfigInfo.sEpWrite.value = &H5
        D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
        D5072Info.ConfigInfo.CustomData.WriteToSerial()
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()
        '*****************************************************
        HbC = 0
        LbC = 0
        ' Each cell value is multiplied by 100 before it is split into two words: a cell holding
        ' 1234 is sent as 123400.
        CellScale = 100

        If CB_Step.Text > 0 Then
            ' The loop runs over every point including the last, so the count is (Tmax - Tmin) /
            ' Tstep + 1. For 0 to 100 at step 10, w runs 0..10, which is 11 points and the same
            ' cells SelectedStep leaves editable.
            For w = 0 To Math.Ceiling((CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CDbl(CB_Step.Text))

                ' Point w sits at row w \ 10, column w Mod 10. For example, w = 13 is row 1,
                ' column 3.
                LbC = ((w) Mod 10)
                HbC = Math.Floor((w) / 10)
                'Wrine LSB*********************************
                D5072Info.ConfigInfo.CustomAddr.value = 2 * w + 4
                LowWord = lowPart(CInt((dgvCustomC.Rows(HbC).Cells(LbC).Value) * CellScale))
                ' A negative word from lowPart is wrapped into 0..65535 in the same way as Tmin.
                If LowWord < 0 Then
                    LowWord = 65536 + LowWord
                End If
                D5072Info.ConfigInfo.CustomData.value = LowWord
                D5072Info.ConfigInfo.sEpWrite.value = &H5
                D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
                D5072Info.ConfigInfo.CustomData.WriteToSerial()
                D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

                'Wrine HSB************************************

                D5072Info.ConfigInfo.CustomAddr.value = 2 * w + 1 + 4
                HighWord = highPart(CInt((dgvCustomC.Rows(HbC).Cells(LbC).Value) * CellScale))
                ' A negative high word, as from a negative scaled value, is wrapped into 0..65535
                ' in the same way.
                If HighWord < 0 Then
                    HighWord = 65536 + HighWord
                End If
                D5072Info.ConfigInfo.CustomData.value = HighWord
                D5072Info.ConfigInfo.sEpWrite.value = &H5
                D5072Info.ConfigInfo.CustomAddr.WriteToSerial()
                D5072Info.ConfigInfo.CustomData.WriteToSerial()
                D5072Info.ConfigInfo.sEpWrite.WriteToSerial()
            Next w
        End If
        'Write on EE
        D5072Info.ConfigInfo.sEpWrite.value = &H6
        D5072Info.ConfigInfo.sEpWrite.WriteToSerial()

    End Sub

    Friend Sub SaveCustomOnModule()
        Dim p, w As Integer

        ' Clearing the selection first means the only highlighted cell afterwards is the one
        ' MonotonicityCheck selects on a failure.
        dgvCustomC.ClearSelection()
        'Control for monotonicity before write
        If MonotonicityCheck() = True Then
            'if monotonicity check is ok the sub call the
            '    WriteOnMod Sub that write on memory
            WriteOnMod()

        End If

    End Sub

    ''' <summary>
    ''' Hiding the panel brings back the configuration groups on the main panel. Group B returns
    ''' only when D5000ModelIndex is 4.
    ''' </summary>
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Visible = False
        If D5000ModelIndex = 4 Then
            FormMain.Main_Pnl_5072.GB_Configuration_B.Visible = True
        End If
        FormMain.Main_Pnl_5072.GB_Configuration_A.Visible = True

    End Sub

    Private Sub OnAnyChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmax.TextChanged, txtTmin.TextChanged
        'it is the handler bound to al the controls which will change the number of the table we will have to show and therefore mop-up unused cells
        'in any case, first validate the controls where Temin and Tmax are set
        If IsNumber(txtTmin.Text) And IsNumber(txtTmax.Text) Then
            ' Rebuilding the step list resets the step to index 0, which in turn relays the grid
            ' through SelectedIndexChanged.
            StepPopulate()
            'so that reset will not trigger a page change because of this

            If Not IsNothing(Parent) Then
                ' The main form is marked as changed and its title refreshed only while the panel
                ' is placed in a parent.
                FormMain.AnyChange = True
                FormMain.UpdateTitle()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Walks pairs of neighbouring points (w, w + 1) for w from 0 to n - 1, where n = (Tmax - Tmin)
    ''' / step. For 0 to 100 at step 10, the pairs are (0,1) through (9,10), covering all 11 points.
    ''' The first failing test shows a message, selects the later cell of the pair and returns
    ''' False.
    ''' </summary>
    Friend Function MonotonicityCheck() As Boolean
        Dim p, w, CheckStop, Hbc, Lbc, HbcLast, LbcLast As Integer

        ' With no step selected the point count cannot be worked out, so the check stops with a
        ' parameter message.
        If CB_Step.SelectedItem = Nothing Then
            MsgBox("Please verify to have correctly inserted  all of the following parameters : " & vbNewLine & _
                   "-Tmin" & vbNewLine & _
                   "-Tmax" & vbNewLine & _
                   "-TStep" & vbNewLine & vbNewLine & _
                   "Please verify and retry. ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
            Return False
        End If

        CheckStop = Math.Floor((CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CB_Step.SelectedItem / 10)

        If CB_Step.Items.Count > 0 Then
            For w = 0 To CInt((CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CB_Step.SelectedItem) - 1

                'Control for monotonicity before write.
                '1)the function control that all the value are greater than the precedent

                HbcLast = Math.Truncate(w / 10)
                LbcLast = (w) Mod 10

                HbC = Math.Truncate((w + 1) / 10)
                LbC = (w + 1) Mod 10



                '************************* If check for correct type in values***************************
                If Convert.ToString(dgvCustomC.Rows(HbC).Cells(LbC).Value).Contains(",") Or Convert.ToString(dgvCustomC.Rows(HbC).Cells(LbC).Value).Contains(".") Then
                    MsgBox("There are some errors in Custom Sensor" & _
                           " configuration" & vbNewLine & _
                           "Check the value in the highlighted cell." & _
                           "The Inserted value must be an integer." & vbNewLine & vbNewLine & _
                           "Please verify and retry. ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                    dgvCustomC.Rows(HbC).Cells(LbC).Selected = True
                    Return False
                End If
                ' Both cells of the pair must be numeric before CInt is applied to them.
                If Not (IsNumber(CStr((dgvCustomC.Rows(HbC).Cells(LbC).Value))) = True) Or _
                   Not (IsNumber(CStr((dgvCustomC.Rows(HbcLast).Cells(LbcLast).Value))) = True) Then
                    MsgBox("There are some errors in Custom Sensor" & _
                           " configuration" & vbNewLine & _
                           "Check the value in the highlighted cell." & _
                           "The Inserted value must be an integer." & vbNewLine & vbNewLine & _
                           "Please verify and retry. ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                    dgvCustomC.Rows(HbC).Cells(LbC).Selected = True
                    Return False
                End If


                '************************* If check in order to prohibit negative value on RTD *************
                If cbxCustom.Text = "RTD" Then


                    If (CInt(dgvCustomC.Rows(HbC).Cells(LbC).Value) < 0) Or (CInt(dgvCustomC.Rows(HbcLast).Cells(LbcLast).Value) < 0) Then
                        MsgBox("There are some errors in Custom Sensor" & _
                               " configuration" & vbNewLine & _
                               "Check the value in the highlighted cell." & _
                               "When Custom RTD " & _
                               " is selected  you must insert only positive values." & vbNewLine & vbNewLine & _
                               "Please verify and retry. ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                        dgvCustomC.Rows(HbC).Cells(LbC).Selected = True

                        Return False

                    End If
                End If
                '********************** If Chech the monotonicity
                If CInt(dgvCustomC.Rows(HbC).Cells(LbC).Value) <= CInt(dgvCustomC.Rows(HbcLast).Cells(LbcLast).Value) Then
                    MsgBox("There are some errors in Custom Sensor" & _
                       " configuration" & vbNewLine & _
                       "Check the value in the highlighted cell." & _
                       "The value must be greater of the previous cell value." & vbNewLine & vbNewLine & _
                       "Please verify and retry. ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                    dgvCustomC.Rows(HbC).Cells(LbC).Selected = True

                    Return False
                End If
            Next w

        End If
        Return True
    End Function

    ''' <summary>
    ''' Labels are reset to °C, then the headers are relabelled from the current range and step.
    ''' CDbl raises an exception if any of the three fields is not numeric.
    ''' </summary>
    Friend Sub DataGridSet()
        Dim Tmax, Tmin, Tstep As Double
        Tmin = 0
        Tmax = 0
        Tstep = 0

        lbl_TemperatureScale.Text = "-Temperature scale [°C ] "
        lbl_Tmin.Text = "Tmin (°C)"
        lbl_TMax.Text = "Tmax (°C)"
        lbl_Tstep.Text = "Tstep(°C)"

        Tmin = CDbl(txtTmin.Text)
        Tmax = CDbl(txtTmax.Text)
        Tstep = CDbl(CB_Step.Text)
        ChangeTemperatureScale(dgvCustomC, Tmin, Tmax, Tstep, "°C")


    End Sub

    ''' <summary>
    ''' Only "RTD" and "TC" change the hint; any other text leaves the label as it was.
    ''' </summary>
    Private Sub cbxCustom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCustom.SelectedIndexChanged
        'Handles resistance or voltage select
        If cbxCustom.Text = "RTD" Then
            lbl_Infobox.Text = "- You must insert in table resistance value in [mΩ]"
        ElseIf cbxCustom.Text = "TC" Then
            lbl_Infobox.Text = "- You must insert in table voltage value in [µV]"
        End If
    End Sub
    ''' <summary>
    ''' Offers every step that divides the span exactly and gives fewer than 150 intervals, so the
    ''' number of points, intervals + 1, fits the 150 cells. For a span of 300, step 1 (300
    ''' intervals) and step 2 (150 intervals) are left out, and step 3 (100 intervals) is the first
    ''' one offered.
    ''' </summary>
    Private Sub StepPopulate()
        ' Text with a decimal separator leaves the step list as it was.
        If txtTmax.Text.Contains(",") Or txtTmax.Text.Contains(".") Then Exit Sub
        If txtTmin.Text.Contains(",") Or txtTmin.Text.Contains(".") Then Exit Sub



        CB_Step.Items.Clear()

        Dim Tmin_C, Tmax_C As Integer

        ' Empty text leaves the bound at 0.
        If txtTmin.Text <> "" Then
            Tmin_C = CInt(txtTmin.Text)
        End If
        If txtTmax.Text <> "" Then
            Tmax_C = CInt(txtTmax.Text)
        End If

        ' When Tmax is not above Tmin, the list stays cleared and no step is selected.
        If Tmax_C > Tmin_C Then

            For i As Integer = 1 To Tmax_C - Tmin_C
                If ((Tmax_C - Tmin_C) Mod i = 0) AndAlso
                    ((Tmax_C - Tmin_C) / i < 150) Then 'Total Number of Point no more of 150  not modifiable 

                    CB_Step.Items.Add(i)
                End If
            Next


            If CB_Step.Items.Count > 0 Then
                ' Index 0 is the finest step. CurrentSelectedIndex is reset first, so setting the
                ' index raises SelectedIndexChanged, which re-lays the grid without asking, and the
                ' next user change is compared with it.
                CurrentSelectedIndex = 0
                CB_Step.SelectedIndex = 0
                CB_Step.Text = CB_Step.Items(0)

            Else
                CB_Step.Text = ""

            End If

        End If
    End Sub
    ''' <summary>
    ''' Greys out, locks and empties every cell past the last point, and unlocks and whitens the
    ''' cells before it. Values already in the cells that stay editable are kept.
    ''' </summary>
    Private Sub SelectedStep()
        Dim Lbc, Hbc, FirstFreeCol, Reminder, FirstFreeRow, LbcLast As Integer

        Hbc = 0
        FirstFreeCol = 0
        FirstFreeRow = 0
        LbcLast = 0
        If IsNumber(txtTmax.Text) And IsNumber(txtTmin.Text) And IsNumber(CB_Step.Text) Then

            ' The point count n = span / step + 1 is split into a row, n \ 10, and a column, n Mod
            ' 10. That pair is the first cell that falls outside the table.
            FirstFreeRow = Math.Floor(((CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CB_Step.SelectedItem + 1) / 10)
            ' For 0 to 100 at step 10: 11 points, FirstFreeRow = 1 and FirstFreeCol = 1, so row 0
            ' and cell 0 of row 1 stay editable and every later cell is greyed, locked and emptied.
            FirstFreeCol = (((CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CB_Step.SelectedItem + 1) Mod 10)
            CellsTowrite = (CDbl(txtTmax.Text) - CDbl(txtTmin.Text)) / CB_Step.SelectedItem + 1
            ' All 150 cells are visited, so cells that were locked by an earlier, coarser step are
            ' opened again when a finer step is chosen.
            For w As Integer = 0 To 10 * 15 - 1
                Hbc = Math.Truncate(w / 10)
                Lbc = (w) Mod 10
                If (Hbc = FirstFreeRow) And (Lbc >= FirstFreeCol) Then
                    dgvCustomC.Rows(Hbc).Cells(Lbc).ReadOnly = True
                    dgvCustomC.Rows(Hbc).Cells(Lbc).Style.BackColor = Color.DimGray
                    dgvCustomC.Rows(Hbc).Cells(Lbc).Value = ""
                ElseIf Hbc > FirstFreeRow Then
                    dgvCustomC.Rows(Hbc).Cells(Lbc).ReadOnly = True
                    dgvCustomC.Rows(Hbc).Cells(Lbc).Style.BackColor = Color.DimGray
                    dgvCustomC.Rows(Hbc).Cells(Lbc).Value = ""
                Else
                    dgvCustomC.Rows(Hbc).Cells(Lbc).ReadOnly = False
                    dgvCustomC.Rows(Hbc).Cells(Lbc).Style.BackColor = Color.White
                End If
            Next

            ' The headers are relabelled after the cells are locked, so both describe the same
            ' point count.
            DataGridSet()
        End If
    End Sub
    Private Sub CB_Step_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Step.SelectionChangeCommitted
        ' Picking the step already in force asks nothing and changes nothing.
        If CB_Step.SelectedIndex = CurrentSelectedIndex Then
            Return
        End If
        If Not MsgYesNo("Each value out of the selected step will be deleted." & vbNewLine & "Proceed?") Then
            ' Going back to the previous index raises SelectedIndexChanged with an index equal to
            ' CurrentSelectedIndex. The grid is therefore relaid for the old step, leaving the
            ' values unchanged.
            CB_Step.SelectedIndex = CurrentSelectedIndex
            Return
        End If
        ' CurrentSelectedIndex is updated before SelectedStep, so the two handlers agree on which
        ' step is in force.
        CurrentSelectedIndex = CB_Step.SelectedIndex
        SelectedStep()
    End Sub
    Private Sub CB_Step_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Step.SelectedIndexChanged
        ' A user's pick is laid out by SelectionChangeCommitted once confirmed.
        If CB_Step.SelectedIndex = CurrentSelectedIndex Then SelectedStep()
    End Sub
    ''' <summary>
    ''' Column headers show the offset within a row, Col * Tstep, and row headers show the row's
    ''' starting temperature, Tmin + Hbc * 10 * Tstep. For example, with Tmin = -20 and step 5,
    ''' column 3 reads "15.0" and row 1 reads "30.0".
    ''' </summary>
    Private Sub ChangeTemperatureScale(ByVal Dgv As DataGridView, ByVal Tmin As Double, ByVal Tmax As Double, ByVal Tstep As Double, ByVal TempScale As String)
        Dim gg, Col, LbcMax, Lbc, Hbc As Integer

        gg = ((Tmax - Tmin) / Tstep) Mod 10
        ' All column headers are blanked first, so that with fewer than 10 points the columns past
        ' the last point stay empty.
        For Lbc = 0 To 9
            Dgv.Columns.Item(Lbc).HeaderText = ""
        Next Lbc

        For Lbc = 0 To ((Tmax - Tmin) / Tstep)
            Col = Lbc Mod 10
            Dgv.Columns.Item(Col).HeaderText = ToStringFormat(Col * Tstep, 1) & TempScale
            Dgv.Columns.Item(Col).SortMode = DataGridViewColumnSortMode.NotSortable
        Next Lbc

        ' The number of labelled rows is ceil(n / 10) for n points: 11 points label rows 0 and 1.
        For Hbc = 0 To Math.Ceiling((Tmax - Tmin + Tstep) / Tstep / 10) - 1

            Dgv.Rows.Item(Hbc).HeaderCell.Value = ToStringFormat(Tmin + Hbc * (Tstep * 10), 1) & TempScale
            Dgv.Rows.Item(Hbc).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Next Hbc

        ' Rows past the last point lose their labels: with 11 points this starts at floor(10 / 10)
        ' + 1 = 2, clearing rows 2..14.
        For Hbc = Math.Floor((Tmax - Tmin) / Tstep / 10) + 1 To Dgv.Rows.Count - 1
            Dgv.Rows.Item(Hbc).HeaderCell.Value = ""
        Next Hbc
    End Sub
    Private Sub TextBox_And_Label_Update(ByVal Temp As String)

        ' For "°F" the range and sensor-kind entries are hidden and txt_SensType is shown; any
        ' other text brings the entries back.
        If Temp = "°F" Then
            lbl_Tmin.Text = "Tmin (°F)"
            lbl_TMax.Text = "Tmax (°F)"
            lbl_Tstep.Text = "Tstep(°F)"

            txtTmax.Visible = False

            txtTmin.Visible = False

            CB_Step.Visible = False

            cbxCustom.Visible = False
            txt_SensType.Visible = True
        Else
            lbl_Tmin.Text = "Tmin (°C)"
            lbl_TMax.Text = "Tmax (°C)"
            lbl_Tstep.Text = "Tstep(°C)"

            txtTmax.Visible = True

            txtTmin.Visible = True

            CB_Step.Visible = True

            cbxCustom.Visible = True
            txt_SensType.Visible = False
        End If
    End Sub
    Private Sub CB_TempScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The message appears only when none of the three fields is numeric.
        If Not IsNumber(txtTmax.Text) And Not IsNumber(txtTmin.Text) And Not IsNumber(CB_Step.Text) Then
            MsgBox("Please verify to have correctly inserted  all of the following parameters : " & vbNewLine & _
                 "-Tmin" & vbNewLine & _
                 "-Tmax" & vbNewLine & _
                 "-TStep" & vbNewLine & vbNewLine & _
                 "Please verify and retry; ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")

            Exit Sub
        End If
        TextBox_And_Label_Update("°C")
        lbl_TemperatureScale.Text = "-Temperature scale [°C ] "
        dgvCustomC.Visible = True
    End Sub

    ''' <summary>
    ''' Scales by 10, takes the magnitude as a whole number, left-pads it with zeros and puts a
    ''' point before the last ndec digits. For example, 2.5 becomes 25 and then "2.5", 0.3 becomes
    ''' "03" and then "0.3", and -7 becomes "7.0" and then "-7.0". Because the factor is always 10,
    ''' only ndec = 1 keeps the value's true size.
    ''' </summary>
    Friend Function ToStringFormat(ByVal valueF As Double, ByVal ndec As Integer) As String
        valueF = valueF * 10
        Dim number As Long
        Dim s As String
        Dim Sign As Long
        Sign = Math.Sign(valueF)
        number = Math.Abs(valueF)
        s = Convert.ToString(number)
        If ndec > 0 Then
            Do While s.Length < ndec + 1
                s = "0" & s
            Loop
            s = Strings.Left(s, s.Length - ndec) & "." & Mid(s, s.Length - ndec + 1, ndec)
        End If
        If Sign < 0 Then
            s = "-" & s
        End If

        ToStringFormat = s
    End Function

    Friend Function CustomCheck() As Boolean
        ' When both inputs A and B use "Custom", both of their connections must match the panel's
        ' sensor kind.
        If FormMain.Main_Pnl_5072.CB_Sensor_Type_A.Text = "Custom" And FormMain.Main_Pnl_5072.Cb_Sensor_Type_B.Text = "Custom" Then
            If FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = cbxCustom.Text And FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = cbxCustom.Text Then
                Return True
            Else
                MsgBox("Input sensor connection and sensor type on custom panel must be the same." & vbCrLf & "Please verify and retry ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                Return False
            End If
        ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Type_A.Text = "Custom" Or FormMain.Main_Pnl_5072.Cb_Sensor_Type_B.Text = "Custom" Then
            ' When only one input uses "Custom", a match on either connection is accepted,
            ' whichever input is the custom one.
            If FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = cbxCustom.Text Then

                Return True
            ElseIf FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = cbxCustom.Text Then

                Return True
            ElseIf Not FormMain.Main_Pnl_5072.CB_Sensor_Connection_A_1.Text = cbxCustom.Text And Not FormMain.Main_Pnl_5072.CB_Sensor_Connection_B_1.Text = cbxCustom.Text Then
                MsgBox("Input sensor connection and sensor type on custom panel must be the same." & vbCrLf & "Please verify and retry ", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton1, "Custom Sensor")
                Return False
            End If
        End If
        ' Inputs with no "Custom" type pass without further checks.
        Return True
    End Function

    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        ' All 150 cells are cleared, locked ones included. ReadOnly only stops editing by the
        ' user, not assignment from code.
        For index1 As Integer = 0 To 14
            For index2 As Integer = 0 To 9
                dgvCustomC.Rows(index1).Cells(index2).Value = Nothing
            Next
        Next
    End Sub



    Private Sub txtTmin_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmin.LostFocus
        ' Non-numeric text is replaced by "0". The change raises TextChanged, so OnAnyChange
        ' rebuilds the step list for the new range.
        If Not IsNumber(txtTmin.Text) Then
            txtTmin.Text = "0"
            MsgBox("Only integer values are permitted", MsgBoxStyle.Information, "Wrong value")
        End If
        ' Decimal text is reset to "0" as well, since StepPopulate ignores a range bound that
        ' contains a separator.
        If txtTmin.Text.Contains(",") Or txtTmin.Text.Contains(".") Then
            txtTmin.Text = "0"
            MsgBox("Only integer values are permitted", MsgBoxStyle.Information, "Wrong value")
        End If
    End Sub

    Private Sub txtTmax_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmax.LostFocus
        ' Tmax is checked the same way as Tmin; resetting it to "0" rebuilds the step list through
        ' OnAnyChange.
        If Not IsNumber(txtTmax.Text) Then
            txtTmax.Text = "0"
            MsgBox("Only integer values are permitted", MsgBoxStyle.Information, "Wrong value")
        End If
        If txtTmax.Text.Contains(",") Or txtTmax.Text.Contains(".") Then
            txtTmax.Text = "0"
            MsgBox("Only integer values are permitted", MsgBoxStyle.Information, "Wrong value")
        End If
    End Sub
End Class
