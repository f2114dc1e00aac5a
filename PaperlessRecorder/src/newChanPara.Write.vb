' Lets the user edit one channel's parameters and writes them to the device as 13 fixed four-byte
' groups, numbered 0 to 12. A timer drives the write one group per tick: each tick calls
' WriteParas with the current paraGroupIndex, which packs that group's controls into bytes and
' sends them through m_DevLU.SetChanParam. The same paraGroupIndex drives ProgressForm's bar, and
' the timer closes that form once group 12 is written. The ValueChanged handler clamps each scaled
' NumericUpDown, and the query routine fills the list of channels that parameters may be copied
' to.
Partial Public Class newChanPara
    Inherits System.Windows.Forms.Form

    Private Sub WriteParas(ByVal gindex As Int32)
        Dim addr As UInt16
        Dim wr As Byte() = New Byte(3) {}

        ' Each channel owns a 32-byte block starting at &H300, and each group takes 4 bytes (two
        ' words) inside it. For example, CHAN3 with group 4 gives (3-1)*32 + &H300 = &H340, plus
        ' 4*2, which is &H348.
        addr = CInt(NameChannel.Text.Replace("CHAN", "") - 1) * 32 + &H300
        addr = addr + gindex * 2
        ' All four bytes start as &HFF, so any byte a case leaves unset (such as a combo with no
        ' selection) is sent as &HFF.
        wr(0) = &HFF
        wr(1) = &HFF
        wr(2) = &HFF
        wr(3) = &HFF
        Dim tmp As Int16 = 0
        Select Case gindex
            Case 0
                If CmbSN.SelectedIndex >= 0 Then
                    wr(0) = CmbSN.SelectedIndex
                End If
                wr(1) = 1
                If CmbUnit.SelectedIndex >= 0 Then
                    wr(2) = CmbUnit.SelectedIndex
                End If
                ' The interval value is stored as a single byte, so it must lie between 0 and 255.
                wr(3) = numInter.Value


            Case 1
                ' Decimal values are sent as scaled integers: 12.5 shown with one decimal place
                ' becomes 125. The clamp in numUpDownValueChanged keeps this product inside the
                ' control's Minimum and Maximum.
                tmp = CShort(numLowMv.Value * (10 ^ numLowMv.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numUpMv.Value * (10 ^ numUpMv.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 2
                tmp = CShort(numSetValue.Value * (10 ^ numSetValue.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numDalPV.Value * (10 ^ numDalPV.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 3
                ' The PID values and numRT are sent without scaling, so any decimal places they
                ' show are dropped in the conversion.
                tmp = CShort(numPID1.Value)
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numPID2.Value)
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 4
                tmp = CShort(numRT.Value)
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numHy.Value * (10 ^ numHy.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 5
                tmp = CShort(numOutILow.Value * (10 ^ numOutILow.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numOutIHigh.Value * (10 ^ numOutIHigh.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 6
                tmp = CShort(numAlm1.Value * (10 ^ numAlm1.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))

                tmp = CShort(numAlm2.Value * (10 ^ numAlm2.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 7
                tmp = CShort(numAlm3.Value * (10 ^ numAlm3.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))

                ' Three combo indices are packed as decimal digits: FluxKp is the ones digit,
                ' PointOut the tens and PointAlm the hundreds. Indices 2, 1 and 3 give 312. An
                ' unselected combo adds 0.
                tmp = 0
                If CmbFluxKp.SelectedIndex >= 0 Then
                    tmp = CmbFluxKp.SelectedIndex
                End If
                If CmbPointOut.SelectedIndex >= 0 Then
                    tmp = tmp + 10 * CmbPointOut.SelectedIndex
                End If
                If CmbPointAlm.SelectedIndex >= 0 Then
                    tmp = tmp + 100 * CmbPointAlm.SelectedIndex
                End If
                Int16BitToBytes(tmp, wr(2), wr(3))

            Case 8
                ' The text of FluxK and Cut is converted implicitly, so it must parse as a number
                ' in Int16 range.
                tmp = FluxK.Text
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = Cut.Text
                Int16BitToBytes(CUShort(tmp), wr(2), wr(3))

            Case 9
                tmp = CShort(numUpDisp.Value * (10 ^ numUpDisp.DecimalPlaces))
                Int16BitToBytes(tmp, wr(0), wr(1))
                tmp = CShort(numLowDisp.Value * (10 ^ numLowDisp.DecimalPlaces))
                Int16BitToBytes(tmp, wr(2), wr(3))
            Case 10
                ' Alarm types are bit flags in byte 0: &H8 for the deviation alarm, &H4 for low
                ' and &H2 for high. A flag is set only when that combo's index is 1.
                If CmbTypeAlmDal.SelectedIndex = 1 Then
                    wr(0) = &H8
                Else
                    wr(0) = 0
                End If
                If CmbTypeAlmLow.SelectedIndex = 1 Then
                    wr(0) = wr(0) Or &H4
                End If
                If CmbTypeAlmUp.SelectedIndex = 1 Then
                    wr(0) = wr(0) Or &H2
                End If
                If CmbCpMode.SelectedIndex >= 0 Then
                    wr(1) = CmbCpMode.SelectedIndex
                Else
                    wr(1) = 0
                End If
                ' Four indices are packed as decimal digits (SignF ones, SignT tens, SignP
                ' hundreds, PointF thousands). The 16-bit result is then split by hand, high byte
                ' into wr(2) and low byte into wr(3).
                If CmbSignF.SelectedIndex >= 0 Then
                    tmp = CmbSignF.SelectedIndex
                Else
                    tmp = 0
                End If
                If CmbSignT.SelectedIndex >= 0 Then
                    tmp = tmp + 10 * CmbSignT.SelectedIndex
                End If
                If CmbSignP.SelectedIndex >= 0 Then
                    tmp = tmp + 100 * CmbSignP.SelectedIndex
                End If
                If CmbPointF.SelectedIndex >= 0 Then
                    tmp = tmp + 1000 * CmbPointF.SelectedIndex
                End If
                wr(3) = tmp And &HFF : wr(2) = (tmp >> 8) And &HFF
            Case 11
                If CmbPoint.SelectedIndex >= 0 Then
                    wr(1) = CmbPoint.SelectedIndex
                End If
                ' The filter text is converted implicitly to a byte, so it must be a whole number
                ' from 0 to 255.
                wr(0) = numDFilter.Text

                If CmbCtrModel.SelectedIndex >= 0 Then
                    wr(3) = CmbCtrModel.SelectedIndex
                End If
                If CmbPalm.SelectedIndex >= 0 Then
                    wr(2) = CmbPalm.SelectedIndex
                End If
            Case 12
                ' CmbCp index 1 sets the high nibble of byte 0 and CmbPosNeg index 1 sets the low
                ' nibble, so both can be on together as &HFF.
                If CmbCp.SelectedIndex = 1 Then
                    wr(0) = &HF0
                Else
                    wr(0) = 0
                End If
                If CmbPosNeg.SelectedIndex = 1 Then
                    wr(0) = wr(0) Or &HF
                End If
                wr(1) = numCtrlCyc.Text

                If CmbOutMode.SelectedIndex >= 0 Then
                    wr(2) = CmbOutMode.SelectedIndex
                Else
                    wr(2) = 0
                End If
                wr(3) = numDLP.Text
            Case Else
                ' For an index past 12 the buffer stays all &HFF. gindex becomes 12 so the error
                ' text below still indexes a valid item of cmbGropindex.
                gindex = 12
        End Select
        ' The length is given both as a word count (4 bytes make 2 words) and as a byte count.
        If m_DevLU.SetChanParam(addr, wr.Length \ 2, wr, wr.Length) = False Then
            ' The progress form is hidden while the error box is up and shown again afterwards, so
            ' the write sequence continues after the user dismisses it.
            ProgressForm.Hide()
            MsgBox(Me.cmbGropindex.Items(gindex).ToString & " Error     ", MsgBoxStyle.Exclamation, Me.Btn2.Text)
            ProgressForm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Shows the re-poll notice at most once per change, because the flag is cleared before the
    ''' message box appears.
    ''' </summary>
    Public Sub ParaChanged()
        If m_bParaChanged Then
            m_bParaChanged = False
            MessageBox.Show(m_strNeedPolling, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub WriteTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteTimer.Tick
        ' The timer is stopped before the blocking write, so no new tick can start another group
        ' while this one is still being sent.
        WriteTimer.Enabled = False
        ProgressForm.ProgressBar1.Value = paraGroupIndex
        WriteParas(paraGroupIndex)
        ' Groups 0 to 12 are written on successive ticks. After group 12 the timer stays off and
        ' the progress form closes.
        If paraGroupIndex < 12 Then
            paraGroupIndex = paraGroupIndex + 1
            WriteTimer.Enabled = True
        Else
            ProgressForm.Close()
        End If
    End Sub
    Private Sub SqlAndSetCopyPara(ByVal ch As String, ByVal Board As String)
        Dim bFind As Boolean
        Dim DS As DataSet
        Dim sqlstr As String = ""
        Dim i As Integer
        ' CmbDec is cleared first, so any early exit below leaves it empty.
        TxtSrc.Text = ch
        CmbDec.Items.Clear()
        ' Double quotes inside the values are doubled so they stay inside the quoted literals. The
        ' query returns every other channel on the same board of the device selected in CmbDevs.
        sqlstr = "select CHAN from [Para-" & CmbDevs.Text & "] where Board=""" & Board.Replace("""", """""") & """ and CHAN<>""" & ch.Replace("""", """""") & """"
        DS = Sys.App_DB.SQL(sqlstr, bFind)
        If DS Is Nothing Then Exit Sub
        If DS.Tables(0) Is Nothing Then Exit Sub
        With DS.Tables(0)
            If .Rows.Count = 0 Then Exit Sub
            For i = 0 To .Rows.Count - 1
                ' On LU906, LU960 and LU50 boards only even-numbered channels are offered (CHAN2,
                ' CHAN4 and so on). LU901 offers every channel, and any other board offers none.
                Select Case Board
                    Case DevLU.EnumBoard.LU906.ToString, DevLU.EnumBoard.LU960.ToString, DevLU.EnumBoard.LU50.ToString
                        If .Rows(i).Item(0).ToString.Replace("CHAN", "") Mod 2 = 0 Then
                            CmbDec.Items.Add(.Rows(i).Item(0))
                        End If
                    Case DevLU.EnumBoard.LU901.ToString
                        CmbDec.Items.Add(.Rows(i).Item(0))
                End Select
            Next
        End With

    End Sub
    ''' <summary>
    ''' Runs the clamp for each scaled control by calling the handler directly, with the control
    ''' itself as sender.
    ''' </summary>
    Private Sub ChecknumUpDownValue()
        numUpDownValueChanged(numUpMv, Nothing)
        numUpDownValueChanged(numLowMv, Nothing)
        numUpDownValueChanged(numUpDisp, Nothing)
        numUpDownValueChanged(numSetValue, Nothing)
        numUpDownValueChanged(numRT, Nothing)
        numUpDownValueChanged(numPID2, Nothing)
        numUpDownValueChanged(numPID1, Nothing)
        numUpDownValueChanged(numOutILow, Nothing)
        numUpDownValueChanged(numOutIHigh, Nothing)
        numUpDownValueChanged(numLowDisp, Nothing)
        numUpDownValueChanged(numHy, Nothing)
        numUpDownValueChanged(numDalPV, Nothing)
        numUpDownValueChanged(numAlm2, Nothing)
        numUpDownValueChanged(numAlm1, Nothing)
        numUpDownValueChanged(numAlm3, Nothing)
        numUpDownValueChanged(FluxK, Nothing)
        numUpDownValueChanged(Cut, Nothing)
    End Sub
    Private Sub numUpDownValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLowMv.ValueChanged, numUpMv.ValueChanged, numSetValue.ValueChanged, numDalPV.ValueChanged, numPID1.ValueChanged, numPID2.ValueChanged, numRT.ValueChanged, numHy.ValueChanged, numAlm1.ValueChanged, numOutILow.ValueChanged, numOutIHigh.ValueChanged, numAlm2.ValueChanged, Cut.ValueChanged, FluxK.ValueChanged, numLowDisp.ValueChanged, numUpDisp.ValueChanged, numAlm3.ValueChanged
        Dim NUD As NumericUpDown = sender
        Dim limit As Decimal
        ' The limit is Maximum divided by 10^DecimalPlaces. With Maximum 32767 and one decimal
        ' place, values above 3276.7 are pulled back, so the scaled integer sent by WriteParas
        ' stays within Maximum.
        limit = NUD.Maximum / (10 ^ NUD.DecimalPlaces)
        If NUD.Value > limit Then
            ' Setting Value raises ValueChanged again, and that inner call finds the value within
            ' limits. Exit Sub skips the minimum check, which cannot apply once the maximum was
            ' exceeded.
            NUD.Value = limit : Exit Sub
        End If
        limit = NUD.Minimum / (10 ^ NUD.DecimalPlaces)
        If NUD.Value < limit Then
            NUD.Value = limit
        End If
    End Sub

End Class
