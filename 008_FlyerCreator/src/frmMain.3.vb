' Handles two-finger touch gestures on the flyer's print preview and watches for power-status
' broadcasts. DynaTouchInputReceived pairs two touch ids in class-level fields that persist
' between events. It records each finger's starting X and latest X, and compares the latest X with
' the value kept from the last applied change. Pinching the fingers together shrinks a control
' whose name starts with "p", keeping its proportions and resizing its shade and border
' companions, and spreading them grows it. For controls starting with "l", the same gesture steps
' the text size down or up and reapplies it through EnhanceText. WndProc calls PowerInfo when the
' power status changes.
Imports NativeCodeHelpers


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Touch Code "

#Region "Touch Main"
    ''' <summary>
    ''' Called with a batch of touch inputs. It first updates the shared finger-tracking state from
    ''' the batch, then applies at most one resize or text-size step based on how one finger's
    ''' latest X differs from its last applied value.
    ''' </summary>
    Private Sub DynaTouchInputReceived(sender As System.Object, e As TouchInputEventArgs)

        ' The sender is recognised by its runtime type name, and only a PictureBoxEx supplies the
        ' control name used by the lookup below. Touches on a _Shade or _Border companion are
        ' dropped, so only the main control drives a gesture.
        Dim bIsPictureBox As Boolean = sender.GetType().ToString.Contains("PictureBoxEx")
        Dim strControlName As String
        If bIsPictureBox = True Then
            strControlName = CType(sender, PictureBoxEx).Name
            If strControlName.Contains("_Shade") = True Or strControlName.Contains("_Border") Then Exit Sub
        End If

        Dim ctlShade() As Control = Nothing
        Dim ctlMarquee() As Control = Nothing
        Dim ctl As Control = Nothing

        Dim arrCtls() As Control = Nothing

        ' Searches all nested children of PicPrintShotcut and takes the first match. Its
        ' companions are found by adding the _Shade and _Border suffixes to its name, so they can
        ' follow the main control's new size.
        arrCtls = PicPrintShotcut.Controls.Find(strControlName, True)
        If arrCtls.Length > 0 Then
            ctl = CType(arrCtls(0), Control)

            ctlShade = PicPrintShotcut.Controls.Find(ctl.Name & "_Shade", True)
            ctlMarquee = PicPrintShotcut.Controls.Find(ctl.Name & "_Border", True)

        End If

        arrCtls = Nothing
        Dim intDentX As Integer
        ' The starting width scales the step size, and the primary screen width normalises finger
        ' positions. dblRatio is width over height, so a new width divided by it gives the
        ' matching height.
        Dim intOldW As Integer = ctl.Width
        Dim intScreenW As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim intBoxW As Integer = ctl.Width
        Dim intBoxH As Integer = ctl.Height
        Dim dblRatio As Double = ctl.Width / ctl.Height
        Dim intCm As Integer


        ' Each input's type is matched by its name text: "Down" inputs feed the tracking below,
        ' and "Up" inputs reset it.
        For Each item As TouchInput In e.TouchInput
            If item.InputType.ToString().Contains("Down") = True Then
                ' intIndex counts fingers held: 0 means none, 1 means only the first id is stored,
                ' and 2 means both ids are stored, after which further Down inputs update the
                ' latest X of each finger.
                If intIndex = 0 Then

                    intStartX1 = Convert.ToInt32(item.X.ToString())
                    strTID1 = item.TouchId.ToString()
                    intIndex = intIndex + 1
                ElseIf intIndex = 1 Then
                    intStartX2 = Convert.ToInt32(item.X.ToString())
                    intOldStartX2 = intStartX2

                    ' A second Down carrying the first finger's id is not counted, so one finger
                    ' cannot fill both slots. intStartX2 is still overwritten in that case.
                    If (item.TouchId.ToString() <> strTID1) Then
                        strTID2 = item.TouchId.ToString()
                        intIndex = intIndex + 1
                        isDragging = False

                    End If
                Else
                    ' Once both ids are held, an input whose id is not strTID1 is taken as the
                    ' second finger.
                    If (item.TouchId.ToString() = strTID1) Then
                        intEndX1 = Convert.ToInt32(String.Format("{0}", item.X.ToString()))
                    Else
                        intEndX2 = Convert.ToInt32(String.Format("{0}", item.X.ToString()))
                    End If
                End If
            ElseIf item.InputType.ToString().Contains("Up") = True Then
                ' Any finger lifting clears both ids and the counter, so no gesture is applied
                ' until two fingers are down again.
                strTID2 = Nothing
                strTID1 = Nothing
                intIndex = 0

            End If
        Next


        intDentX = 0

        ' Both ids must be present. The first letter of the control's name, compared in lower
        ' case, chooses between resizing a picture ("p") and changing a text size ("l").
        If strTID1 IsNot Nothing And strTID2 IsNot Nothing Then
            If ctl.Name.ToLower.StartsWith("p") Then

                ' This branch covers finger one starting left of or level with finger two. Finger
                ' two moving left, or finger one moving right, brings the fingers together and
                ' shrinks the control. Moving them apart grows it.
                If intStartX1 <= intStartX2 Then
                    ' Finger two is checked first, and finger one is used only when finger two's
                    ' latest X equals its last applied value. Only one step is applied per call.
                    If intEndX2 <> intOldEndX2 Then
                        If intOldEndX2 > intEndX2 Then ' zoom out
                            ' The step grows with the finger's absolute X and the control's width,
                            ' and the result is rounded to an Integer. For example, X 1800, width
                            ' 1920 and screen 1920 give 1800 × 1 / 1920 = 0.94, so the step is 1
                            ' pixel. X 960 with width 400 gives 0.10, so the step is 0 and the
                            ' size does not change.
                            intCm = (intEndX2) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            ' The longer side takes the step and the other side is derived from
                            ' it, which keeps the proportions. For example, a 300×200 box has
                            ' ratio 1.5, so shrinking by 1 gives a width of 299 and a height of
                            ' 299 / 1.5 = 199.3, stored as 199.
                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH - intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            Else
                                intBoxW = intBoxW - intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If

                        Else ' twist
                            intCm = (intEndX2) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH + intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            ElseIf intBoxH <= intBoxW Then
                                intBoxW = intBoxW + intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If

                        End If

                        ' Each side is held at a minimum of 50 pixels on its own. Near that floor
                        ' the proportions can therefore change.
                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH

                        ' The shade is kept the same size as the control.
                        If ctlShade.Length > 0 Then
                            ctlShade(0).Width = ctl.Width
                            ctlShade(0).Height = ctl.Height
                        End If

                        If ctlMarquee.Length > 0 Then
                            ' The border is wider and taller than the control by twice the outline
                            ' slider value on each axis. For example, with an outline of 3, a
                            ' 299×199 control gets a 305×205 border.
                            ctlMarquee(0).Width = ctl.Width + (2 * TrackImgOutline.Value)
                            ctlMarquee(0).Height = ctl.Height + (2 * TrackImgOutline.Value)
                        Else
                        End If
                        ' Resetting the counter means the next Down input is recorded again as the
                        ' first finger, with its start X and id.
                        intIndex = 0

                        intOldStartX2 = intStartX2
                        ' The applied end position becomes the baseline, so the same finger must
                        ' move again before another step is taken.
                        intOldEndX2 = intEndX2
                    ElseIf intEndX1 <> intOldEndX1 Then
                        ' Finger one moving right, toward finger two which is to its right,
                        ' shrinks the control. Moving left grows it. The step comes from finger
                        ' one's X.
                        If intOldEndX1 < intEndX1 Then ' zoom out
                            intCm = (intEndX1) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH - intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            Else
                                intBoxW = intBoxW - intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If

                        Else ' twist
                            intCm = (intEndX1) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH + intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            ElseIf intBoxH <= intBoxW Then
                                intBoxW = intBoxW + intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If


                        End If

                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH

                        If ctlShade.Length > 0 Then
                            ctlShade(0).Width = ctl.Width
                            ctlShade(0).Height = ctl.Height
                        End If

                        If ctlMarquee.Length > 0 Then
                            ctlMarquee(0).Width = ctl.Width + (2 * TrackImgOutline.Value)
                            ctlMarquee(0).Height = ctl.Height + (2 * TrackImgOutline.Value)

                        Else

                        End If

                        intIndex = 0
                        intOldStartX1 = intStartX1
                        intOldEndX1 = intEndX1
                    End If
                Else
                    ' This is the mirrored case, with finger one to the right of finger two. Here
                    ' finger two moving right, toward finger one, shrinks the control.
                    If intEndX2 <> intOldEndX2 Then
                        If intOldEndX2 < intEndX2 Then  ' zoom out
                            intCm = (intEndX2) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH - intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            Else
                                intBoxW = intBoxW - intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If

                        Else ' twist
                            intCm = (intEndX2) * (intOldW / intScreenW) / intScreenW
                            intDentX = intCm

                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH + intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            ElseIf intBoxH <= intBoxW Then
                                intBoxW = intBoxW + intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If

                        End If

                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH

                        If ctlShade.Length > 0 Then
                            ctlShade(0).Width = ctl.Width
                            ctlShade(0).Height = ctl.Height
                        End If

                        If ctlMarquee.Length > 0 Then
                            ctlMarquee(0).Width = ctl.Width + (2 * TrackImgOutline.Value)
                            ctlMarquee(0).Height = ctl.Height + (2 * TrackImgOutline.Value)

                        Else

                        End If
                        intIndex = 0
                        intOldStartX2 = intStartX2
                        intOldEndX2 = intEndX2

                    ElseIf intEndX1 <> intOldEndX1 Then
                        ' Finger one moving left, toward finger two, shrinks the control, and
                        ' moving right grows it. The step value is stored directly as the dent
                        ' without going through intCm.
                        If intOldEndX1 > intEndX1 Then
                            intDentX = (intEndX1) * (intOldW / intScreenW) / intScreenW
                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH - intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            Else
                                intBoxW = intBoxW - intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If
                        Else
                            intDentX = (intEndX1) * (intOldW / intScreenW) / intScreenW
                            If intBoxH > intBoxW Then
                                dblRatio = ctl.Height / ctl.Width
                                intBoxH = intBoxH + intDentX
                                intBoxW = Convert.ToInt32(Convert.ToDouble(intBoxH) / dblRatio)
                            ElseIf intBoxH <= intBoxW Then
                                intBoxW = intBoxW + intDentX
                                intBoxH = Convert.ToInt32(Convert.ToDouble(intBoxW) / dblRatio)
                            End If
                        End If

                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH
                        If ctlShade.Length > 0 Then
                            ctlShade(0).Width = ctl.Width
                            ctlShade(0).Height = ctl.Height
                        End If

                        If ctlMarquee.Length > 0 Then
                            ctlMarquee(0).Width = ctl.Width + (2 * TrackImgOutline.Value)
                            ctlMarquee(0).Height = ctl.Height + (2 * TrackImgOutline.Value)

                        Else

                        End If

                        intIndex = 0
                        intOldStartX1 = intStartX1
                        intOldEndX1 = intEndX1
                    End If
                End If


            ElseIf ctl.Name.ToLower.StartsWith("l") Then
                ' Text controls use the same direction rules as the picture branch. Each applied
                ' gesture changes the text size by exactly one point instead of resizing the box.
                If intStartX1 <= intStartX2 Then
                    If intEndX2 <> intOldEndX2 Then
                        If intOldEndX2 > intEndX2 Then ' zoom out
                            ' The size is decremented first and put back if it falls to 0 or
                            ' below, so it never drops under 1. For example, at size 1 a pinch
                            ' gives 0, which is not greater than 0, so the value returns to 1 and
                            ' nothing is applied.
                            intTextSizeVal = intTextSizeVal - 1
                            If intTextSizeVal > 0 Then
                                cboSize.Text = intTextSizeVal
                                ' bUpdateText is true only while EnhanceText runs, which marks
                                ' that call as coming from a gesture. The flag is cleared straight
                                ' after the call.
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                ' The size is read back from the combo box, so whatever value it
                                ' holds after EnhanceText becomes the baseline for the next step.
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal + 1
                            End If
                        Else ' twist
                            ' The size is incremented first and put back if it reaches 1000, so it
                            ' stays at 999 or below.
                            intTextSizeVal = intTextSizeVal + 1
                            If intTextSizeVal < 1000 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal - 1
                            End If
                        End If

                        ' intBoxW and intBoxH still hold the control's current size here. Writing
                        ' them back can only enlarge a side that is under 50 pixels.
                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH
                        intIndex = 0

                        intOldStartX2 = intStartX2
                        intOldEndX2 = intEndX2
                    ElseIf intEndX1 <> intOldEndX1 Then
                        If intOldEndX1 < intEndX1 Then ' zoom out
                            intTextSizeVal = intTextSizeVal - 1
                            If intTextSizeVal > 0 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal + 1
                            End If
                        Else ' twist
                            intTextSizeVal = intTextSizeVal + 1
                            If intTextSizeVal < 1000 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal - 1
                            End If
                        End If

                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH
                        ' As in the picture branch, the counter is reset and finger one's end
                        ' position becomes the new baseline.
                        intIndex = 0
                        intOldStartX1 = intStartX1
                        intOldEndX1 = intEndX1
                    End If
                Else
                    If intEndX2 <> intOldEndX2 Then
                        If intOldEndX2 < intEndX2 Then ' zoom out
                            intTextSizeVal = intTextSizeVal - 1
                            If intTextSizeVal > 0 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal + 1
                            End If
                        Else ' twist
                            intTextSizeVal = intTextSizeVal + 1
                            If intTextSizeVal < 1000 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal - 1
                            End If
                        End If

                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH
                        intIndex = 0
                        intOldStartX2 = intStartX2
                        intOldEndX2 = intEndX2

                    ElseIf intEndX1 <> intOldEndX1 Then
                        ' In the mirrored layout, finger one moving left brings it toward finger
                        ' two and reduces the text size. Moving right increases it.
                        If intOldEndX1 > intEndX1 Then
                            intTextSizeVal = intTextSizeVal - 1
                            If intTextSizeVal > 0 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal + 1
                            End If
                        Else
                            intTextSizeVal = intTextSizeVal + 1
                            If intTextSizeVal < 1000 Then
                                cboSize.Text = intTextSizeVal
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                                intTextSizeVal = CInt(cboSize.Text)
                            Else
                                intTextSizeVal = intTextSizeVal - 1
                            End If
                        End If
                        If intBoxW < 50 Then intBoxW = 50
                        If intBoxH < 50 Then intBoxH = 50

                        ctl.Width = intBoxW
                        ctl.Height = intBoxH
                        intIndex = 0
                        intOldStartX1 = intStartX1
                        intOldEndX1 = intEndX1
                    End If
                End If
            End If
        End If


    End Sub
#End Region


#End Region


    ''' <summary>
    ''' Intercepts window messages to react to power broadcasts. Only a power-status-change
    ''' broadcast, such as switching between mains and battery or a change in battery state,
    ''' triggers PowerInfo.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case WM_POWERBROADCAST
                Select Case m.WParam.ToInt32
                    Case PBT_APMPOWERSTATUSCHANGE 'change in power status - AC->batt batt->AC or in Battery status
                        PowerInfo()
                End Select
        End Select
        ' The base handler runs for every message after the power check, including power
        ' broadcasts, so default form processing still takes place.
        MyBase.WndProc(m)
    End Sub

End Class
