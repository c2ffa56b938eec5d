' Handles mouse movement over the image and text items placed on the PicPrintShotcut canvas. It
' shows resize cursors near an item's corners. While the left button is held, it either resizes an
' image from one of four corners or drags an item, and keeps the image's "_Shade" and "_Border"
' companion controls in step. It reads the form fields _mouseDown, blnResizing, mousepos,
' iMouseDownX, iMouseDownY and ResizeRatioFactor, which it never assigns. It writes the resulting
' geometry to the position text boxes, sets ChangeOccurred, and repaints the canvas on every call.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sender is matched by a substring of its full type name, so any type whose name contains
    ''' "PictureBoxEx" or "Label" qualifies. The companion controls are found by appending "_Shade"
    ''' or "_Border" to the item's name. Mouse coordinates in e are relative to the sender, not to
    ''' the canvas.
    ''' </summary>
    Public Sub Dynamic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim strName As String
        ' Shade and border companions are driven through their image, so events raised on them are
        ' ignored here.
        If sender.GetType.ToString.Contains("PictureBoxEx") Then
            strName = CType(sender, PictureBoxEx).Name
            If strName.Contains("_Shade") Or strName.Contains("_Border") Then Exit Sub
        ElseIf sender.GetType.ToString.Contains("Label") Then
            strName = CType(sender, Label).Name
        End If
        ' The search covers the whole canvas tree (searchAllChildren = True), and only the first
        ' hit is used.
        Dim ctrlArray() As Control = PicPrintShotcut.Controls.Find(strName, True)
        Dim ctrl As Control
        If ctrlArray.Length > 0 Then
            ctrl = ctrlArray(0)
        End If
        ctrlArray = Nothing
        ' Continues only when the control found carries exactly the sender's name.
        If ctrl.Name = strName Then
            Try

                ' Each array holds at most the matches for the companion names; an empty array
                ' means the image has no shade or border, and every companion update below is
                ' guarded by a Length check.
                Dim ctrlShadeArray() As Control = PicPrintShotcut.Controls.Find(ctrl.Name & "_Shade", True)
                Dim ctrlBorderArray() As Control = PicPrintShotcut.Controls.Find(ctrl.Name & "_Border", True)

                ' Only names starting with "p" (images) or "l" get corner cursors; the zones are
                ' 15 px squares in each corner, e.g. on a 200x100 image, X >= 185 and Y <= 15 is
                ' the top-right zone.
                If ctrl.Name.StartsWith("p") Or ctrl.Name.StartsWith("l") Then
                    Dim blnShade As Boolean = True
                    If ctrl.Name.StartsWith("p") Then
                        ' Tag is indexed late-bound, so it must hold an indexable collection; slot
                        ' 14 is a pipe-separated string whose fifth field, when "False", turns off
                        ' the resize cursors for this image.
                        If ctrl.Tag(14) <> "" Then
                            Dim arrItems() As String = (CType(ctrl.Tag(14), String)).Split("|")
                            If arrItems.Length > 0 Then
                                If arrItems(4) = "False" Then
                                    blnShade = False
                                Else
                                    blnShade = True
                                End If
                            End If
                            arrItems = Nothing
                        End If
                    End If


                    ' Where the resize cursor is not shown, top corners leave the cursor as it
                    ' was, while bottom corners fall back to Hand.
                    If e.X >= ctrl.Width - 15 And e.Y <= 15 Then 'Top right
                        If Not ctrl.Name.StartsWith("l") And blnShade Then
                            ctrl.Cursor = Cursors.SizeNESW
                        End If

                    ElseIf e.X >= ctrl.Width - 15 And e.Y >= ctrl.Height - 15 Then 'Bottom right
                        If Not ctrl.Name.StartsWith("l") And blnShade Then
                            ctrl.Cursor = Cursors.SizeNWSE
                        Else
                            ctrl.Cursor = Cursors.Hand
                        End If
                    ElseIf e.X <= 15 And e.Y >= ctrl.Height - 15 Then 'Bottom left
                        If Not ctrl.Name.StartsWith("l") And blnShade Then
                            ctrl.Cursor = Cursors.SizeNESW
                        Else
                            ctrl.Cursor = Cursors.Hand
                        End If

                    ElseIf e.X <= 15 And e.Y <= 15 Then 'Top left
                        If Not ctrl.Name.StartsWith("l") And blnShade Then
                            ctrl.Cursor = Cursors.SizeNWSE
                        End If
                    Else
                        ctrl.Cursor = Cursors.Hand
                    End If
                End If

                ' Everything below runs only while the left button is held: "p" items are resized
                ' or moved, and all other items are moved.
                If e.Button = MouseButtons.Left Then
                    If ctrl.Name.StartsWith("p") Then

                        ' Without _mouseDown, the image branch skips all geometry changes but
                        ' still copies the current geometry to the text boxes and sets
                        ' ChangeOccurred.
                        If _mouseDown Then
                            If blnResizing Then
                                ' The mousepos values act as corners: 1 fixes the bottom-left (top
                                ' and right edges follow the mouse), 2 fixes the top-left, 3 fixes
                                ' the top-right, and 4 fixes the bottom-right.
                                If mousepos = 1 Then
                                    ' With Shift held, all three sub-branches are identical: e.Y
                                    ' is added to Top and taken from both Width and Height, so
                                    ' both sides change by the same amount. For example, 200x100
                                    ' with e.Y = -10 gives 210x110, with the top raised by 10.
                                    If My.Computer.Keyboard.ShiftKeyDown Then
                                        If ctrl.Width > ctrl.Height Then
                                            ctrl.Top += e.Y
                                            ctrl.Width -= e.Y
                                            ctrl.Height -= e.Y
                                        ElseIf ctrl.Height > ctrl.Width Then
                                            ctrl.Top += e.Y
                                            ctrl.Width -= e.Y
                                            ctrl.Height -= e.Y
                                        Else
                                            ctrl.Top += e.Y
                                            ctrl.Width -= e.Y
                                            ctrl.Height -= e.Y
                                        End If

                                        If ctrlShadeArray.Length > 0 Then
                                            ctrlShadeArray(0).Top += e.Y
                                            ctrlShadeArray(0).Width -= e.Y
                                            ctrlShadeArray(0).Height -= e.Y
                                        End If
                                        If ctrlBorderArray.Length > 0 Then
                                            ctrlBorderArray(0).Top += e.Y
                                            ctrlBorderArray(0).Width -= e.Y
                                            ctrlBorderArray(0).Height -= e.Y
                                        End If
                                    Else
                                        ' Without Shift, the width follows e.X directly, because
                                        ' the left edge stays put; the top and height shift by e.Y
                                        ' so the bottom edge stays fixed.
                                        ctrl.Top += e.Y
                                        ctrl.Width = e.X
                                        ctrl.Height -= e.Y
                                        If ctrlShadeArray.Length > 0 Then
                                            ctrlShadeArray(0).Top += e.Y
                                            ctrlShadeArray(0).Width = e.X
                                            ctrlShadeArray(0).Height -= e.Y
                                        End If
                                        If ctrlBorderArray.Length > 0 Then
                                            ctrlBorderArray(0).Top += e.Y
                                            ' The border is wider than the image by the outline
                                            ' width on each side, taken from the text box through
                                            ' implicit string-to-number conversion; e.X = 150 with
                                            ' "3" gives 156.
                                            ctrlBorderArray(0).Width = e.X + (2.0 * txtImgOutlineWidth.Text)
                                            ctrlBorderArray(0).Height -= e.Y
                                        Else

                                        End If
                                    End If
                                ElseIf mousepos = 2 Then
                                    If My.Computer.Keyboard.ShiftKeyDown Then
                                        ' The 20 px floor on e.X and e.Y keeps a drag back over
                                        ' the corner from collapsing the image.
                                        If e.X > 20 And e.Y > 20 Then
                                            ' With Shift, the longer side follows the mouse and
                                            ' the other is derived through ResizeRatioFactor. The
                                            ' Double result is rounded when assigned to the
                                            ' Integer size; if the factor were 1.5 and e.Y were
                                            ' 100, a wide image would become 150x100.
                                            If ctrl.Width > ctrl.Height Then
                                                ctrl.Height = e.Y
                                                ctrl.Width = ctrl.Height * ResizeRatioFactor
                                            ElseIf ctrl.Height > ctrl.Width Then
                                                ctrl.Width = e.X
                                                ctrl.Height = ctrl.Width * ResizeRatioFactor
                                            Else
                                                ctrl.Width = e.X
                                                ctrl.Height = e.Y
                                            End If

                                        End If
                                    Else
                                        If e.X > 20 And e.Y > 20 Then
                                            ctrl.Width = e.X
                                            ctrl.Height = e.Y
                                        End If

                                    End If
                                    ' Companions are synced after the image is sized, so they copy
                                    ' its final size rather than the mouse values.
                                    If e.X > 20 And e.Y > 20 Then
                                        If ctrlShadeArray.Length > 0 Then
                                            ctrlShadeArray(0).Width = ctrl.Width
                                            ctrlShadeArray(0).Height = ctrl.Height
                                        End If
                                        If ctrlBorderArray.Length > 0 Then

                                            ' Here the outline thickness comes from the
                                            ' TrackImgOutline slider; 120x80 with value 4 gives a
                                            ' 128x88 border.
                                            ctrlBorderArray(0).Width = ctrl.Width + (2 * TrackImgOutline.Value)
                                            ctrlBorderArray(0).Height = ctrl.Height + (2 * TrackImgOutline.Value)
                                        Else

                                        End If
                                    End If
                                ElseIf mousepos = 3 Then
                                    ' The shift case is gated on the current size, not the mouse
                                    ' position, so it can still shrink an image below 20 px; the
                                    ' clamp after the corner cases restores 40.
                                    If My.Computer.Keyboard.ShiftKeyDown Then
                                        If ctrl.Width > 20 And ctrl.Height > 20 Then
                                            If ctrl.Width > ctrl.Height Then
                                                Dim OldWidth As Double
                                                Dim OldHeight As Double
                                                ' OldHeight is reused to hold the new width, and
                                                ' OldWidth holds the width before the change. Moving
                                                ' Left by the growth keeps the right edge fixed; for
                                                ' example, width 200 growing to 240 moves Left by
                                                ' -40.
                                                ctrl.Height = e.Y
                                                OldHeight = ctrl.Height * ResizeRatioFactor
                                                OldWidth = ctrl.Width
                                                ctrl.Width = OldHeight
                                                ctrl.Left = ctrl.Left - (ctrl.Width - OldWidth)
                                                If ctrlShadeArray.Length > 0 Then
                                                    ctrlShadeArray(0).Height = e.Y
                                                    OldHeight = ctrlShadeArray(0).Height * ResizeRatioFactor
                                                    OldWidth = ctrlShadeArray(0).Width
                                                    ctrlShadeArray(0).Width = OldHeight
                                                    ctrlShadeArray(0).Left = ctrlShadeArray(0).Left - (ctrlShadeArray(0).Width - OldWidth)
                                                End If
                                                If ctrlBorderArray.Length > 0 Then

                                                    ' The border is first sized like the image. After
                                                    ' its Left is corrected, its height gets the outline
                                                    ' added on both sides, so its width and height both
                                                    ' exceed the image by twice the outline.
                                                    ctrlBorderArray(0).Height = e.Y
                                                    OldHeight = ctrlBorderArray(0).Height * ResizeRatioFactor
                                                    OldWidth = ctrlBorderArray(0).Width
                                                    ctrlBorderArray(0).Width = (OldHeight + (2 * txtImgOutlineWidth.Text))
                                                    ctrlBorderArray(0).Left = ctrlBorderArray(0).Left - (ctrlBorderArray(0).Width - OldWidth)
                                                    ctrlBorderArray(0).Height = ctrlBorderArray(0).Height + (2 * txtImgOutlineWidth.Text)
                                                    PicPrintShotcut.Refresh()
                                                Else

                                                End If
                                            ElseIf ctrl.Height > ctrl.Width Then
                                                Dim OldWidth As Double
                                                Dim OldHeight As Double
                                                ' For a tall image, the left edge follows e.X, and
                                                ' the height is derived from the new width through
                                                ' ResizeRatioFactor.
                                                ctrl.Left += e.X
                                                ctrl.Width -= e.X
                                                OldWidth = ctrl.Width * ResizeRatioFactor
                                                OldHeight = ctrl.Height
                                                ctrl.Height = OldWidth
                                                If ctrlShadeArray.Length > 0 Then
                                                    ctrlShadeArray(0).Left += e.X
                                                    ctrlShadeArray(0).Width -= e.X
                                                    ' The shade's height is derived from the image's
                                                    ' width, not its own, so it stays the same size as
                                                    ' the image.
                                                    OldWidth = ctrl.Width * ResizeRatioFactor
                                                    OldHeight = ctrl.Height
                                                    ctrlShadeArray(0).Height = OldWidth
                                                End If
                                                If ctrlBorderArray.Length > 0 Then
                                                    ctrlBorderArray(0).Left += e.X
                                                    ctrlBorderArray(0).Width -= e.X
                                                    OldWidth = ctrlBorderArray(0).Width * ResizeRatioFactor
                                                    OldHeight = ctrlBorderArray(0).Height
                                                    ctrlBorderArray(0).Height = OldWidth
                                                Else

                                                End If
                                            Else
                                                ' For a square image, both sides shrink or grow by
                                                ' e.X, which keeps it square while the right edge
                                                ' stays fixed.
                                                ctrl.Left += e.X
                                                ctrl.Width -= e.X
                                                ctrl.Height -= e.X
                                                If ctrlShadeArray.Length > 0 Then
                                                    ctrlShadeArray(0).Left += e.X
                                                    ctrlShadeArray(0).Width -= e.X
                                                    ctrlShadeArray(0).Height -= e.X
                                                End If
                                                If ctrlBorderArray.Length > 0 Then
                                                    ctrlBorderArray(0).Left += e.X
                                                    ctrlBorderArray(0).Width -= e.X
                                                    ctrlBorderArray(0).Height -= e.X
                                                Else

                                                End If
                                            End If
                                        End If
                                    Else
                                        ' The size test is repeated after the change, so the
                                        ' companions move only if the image is still larger than
                                        ' 20x20 after this step.
                                        If ctrl.Width > 20 And ctrl.Height > 20 Then
                                            ctrl.Left += e.X
                                            ctrl.Width -= e.X
                                            ctrl.Height = e.Y
                                        End If
                                        If ctrl.Width > 20 And ctrl.Height > 20 Then
                                            If ctrlShadeArray.Length > 0 Then
                                                ctrlShadeArray(0).Left += e.X
                                                ctrlShadeArray(0).Width -= e.X
                                                ctrlShadeArray(0).Height = e.Y
                                            End If
                                            If ctrlBorderArray.Length > 0 Then
                                                ctrlBorderArray(0).Left += e.X
                                                ctrlBorderArray(0).Width -= e.X
                                                ctrlBorderArray(0).Height = e.Y + (2 * TrackImgOutline.Value)
                                            Else

                                            End If
                                        End If
                                    End If
                                ElseIf mousepos = 4 Then
                                    ' As with corner 1 under Shift, all three sub-branches match:
                                    ' e.Y alone moves the top-left corner diagonally and changes
                                    ' both sides by the same amount.
                                    If My.Computer.Keyboard.ShiftKeyDown Then
                                        If ctrl.Width > ctrl.Height Then
                                            ctrl.Left += e.Y
                                            ctrl.Top += e.Y
                                            ctrl.Height -= e.Y
                                            ctrl.Width -= e.Y
                                        ElseIf ctrl.Height > ctrl.Width Then
                                            ctrl.Left += e.Y
                                            ctrl.Top += e.Y
                                            ctrl.Height -= e.Y
                                            ctrl.Width -= e.Y
                                        Else
                                            ctrl.Left += e.Y
                                            ctrl.Top += e.Y
                                            ctrl.Height -= e.Y
                                            ctrl.Width -= e.Y
                                        End If

                                        If ctrlShadeArray.Length > 0 Then
                                            ctrlShadeArray(0).Left += e.Y
                                            ctrlShadeArray(0).Top += e.Y
                                            ctrlShadeArray(0).Height -= e.Y
                                            ctrlShadeArray(0).Width -= e.Y
                                        End If
                                        If ctrlBorderArray.Length > 0 Then
                                            ctrlBorderArray(0).Left += e.Y
                                            ctrlBorderArray(0).Width -= e.Y
                                            ctrlBorderArray(0).Top += e.Y
                                            ctrlBorderArray(0).Height -= e.Y
                                        Else

                                        End If
                                    Else
                                        ' Without Shift, the left edge follows e.X and the top
                                        ' edge follows e.Y independently, keeping the bottom-right
                                        ' corner in place.
                                        ctrl.Left += e.X
                                        ctrl.Width -= e.X
                                        ctrl.Top += e.Y
                                        ctrl.Height -= e.Y

                                        If ctrlShadeArray.Length > 0 Then
                                            ctrlShadeArray(0).Left += e.X
                                            ctrlShadeArray(0).Width -= e.X
                                            ctrlShadeArray(0).Top += e.Y
                                            ctrlShadeArray(0).Height -= e.Y
                                        End If
                                        If ctrlBorderArray.Length > 0 Then
                                            ctrlBorderArray(0).Left += e.X
                                            ctrlBorderArray(0).Width -= e.X
                                            ctrlBorderArray(0).Top += e.Y
                                            ctrlBorderArray(0).Height -= e.Y
                                        Else

                                        End If
                                    End If
                                End If

                                ' These guards apply only to the image, not its companions. An
                                ' image pushed past the canvas edge is pulled back to 100 px
                                ' inside it, and any side under 20 px is reset to 40.
                                If ctrl.Top > PicPrintShotcut.Height Then
                                    ctrl.Top = PicPrintShotcut.Height - 100
                                End If
                                If ctrl.Left > PicPrintShotcut.Width Then
                                    ctrl.Left = PicPrintShotcut.Width - 100
                                End If
                                If ctrl.Width < 20 Then
                                    ctrl.Width = 40
                                End If
                                If ctrl.Height < 20 Then
                                    ctrl.Height = 40
                                End If
                                ' The size is also stored as "WxH" text, e.g. "120X80", both in
                                ' AccessibleName and in Tag slot 15.
                                ctrl.AccessibleName = ctrl.Width & "X" & ctrl.Height
                                ctrl.Tag(15) = ctrl.Width & "X" & ctrl.Height
                            Else
                                ' The position before the move is kept so the companions can be
                                ' shifted by the image's real displacement.
                                Dim intOldLeft As Integer = ctrl.Left
                                Dim intOldTop As Integer = ctrl.Top
                                ' Because e is relative to the control, which moves with the
                                ' cursor, adding the offset from the press point (iMouseDownX/Y)
                                ' keeps the grabbed point under the pointer.
                                ctrl.Left += (e.X - iMouseDownX) 'Move image
                                ctrl.Top += (e.Y - iMouseDownY)
                                ' Clamping keeps at least 20 px of the image on the canvas. On a
                                ' 600x400 canvas, a 100x50 image stays within Left -80..580 and
                                ' Top -30..380.
                                If ctrl.Top > PicPrintShotcut.Height - 20 Then
                                    ctrl.Top = PicPrintShotcut.Height - 20
                                ElseIf ctrl.Top < -ctrl.Height + 20 Then
                                    ctrl.Top = -ctrl.Height + 20
                                End If
                                If ctrl.Left > PicPrintShotcut.Width - 20 Then
                                    ctrl.Left = PicPrintShotcut.Width - 20
                                ElseIf ctrl.Left < -ctrl.Width + 20 Then
                                    ctrl.Left = -ctrl.Width + 20
                                End If

                                ' Companions move by the image's actual displacement, after
                                ' the clamps above.
                                If ctrlShadeArray.Length > 0 Then
                                    ctrlShadeArray(0).Left += (ctrl.Left - intOldLeft)
                                    ctrlShadeArray(0).Top += (ctrl.Top - intOldTop)
                                End If
                                If ctrlBorderArray.Length > 0 Then
                                    ctrlBorderArray(0).Left += (ctrl.Left - intOldLeft)
                                    ctrlBorderArray(0).Top += (ctrl.Top - intOldTop)
                                End If
                            End If


                        End If
                        ' The image's geometry is echoed to the image text boxes whenever the left
                        ' button is held, even when nothing was moved.
                        txtImgX.Text = ctrl.Left
                        txtImgY.Text = ctrl.Top
                        txtImgWidth.Text = ctrl.Width
                        txtImgHeight.Text = ctrl.Height
                        ChangeOccurred = True
                    Else

                        ' Text labels and other items are only dragged, never resized. Moving them
                        ' does not check _mouseDown, and no companions follow.
                        ctrl.Left += (e.X - iMouseDownX) 'Move image
                        ctrl.Top += (e.Y - iMouseDownY)
                        If ctrl.Top > PicPrintShotcut.Height - 20 Then
                            ctrl.Top = PicPrintShotcut.Height - 20
                        ElseIf ctrl.Top < -ctrl.Height + 20 Then
                            ctrl.Top = -ctrl.Height + 20
                        End If
                        If ctrl.Left > PicPrintShotcut.Width - 20 Then
                            ctrl.Left = PicPrintShotcut.Width - 20
                        ElseIf ctrl.Left < -ctrl.Width + 20 Then
                            ctrl.Left = -ctrl.Width + 20
                        End If

                        ' Only the position is echoed, to the text-item boxes.
                        txtTextX.Text = ctrl.Left
                        txtTextY.Text = ctrl.Top
                        ChangeOccurred = True

                    End If
                End If
            Catch ex As Exception
                ' Any exception from the geometry code or the late-bound Tag access is shown to
                ' the user, and the handler then carries on to the repaint.
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC320", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' The canvas is repainted on every mouse move, including moves with no button pressed, so
        ' cursor-only passes also redraw.
        PicPrintShotcut.Refresh()
    End Sub

End Class
