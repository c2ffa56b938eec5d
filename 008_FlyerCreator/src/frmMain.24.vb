' Handles the main form's general UI events: choosing a template folder, refilling the category
' list, showing or hiding the page-properties panel and keeping the page background in step with
' its colour button. Resize only raises blnFormResize, and ResizeEnd reapplies page and control
' zoom once, only while currentGroup is "grpData".
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Drawing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "General Events "
    Private Sub btnLoadTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadTemplates.Click
        'Load templates from a local location
        FolderBrowserDialog1.Description = "Select Folder To Load Templates"
        FolderBrowserDialog1.SelectedPath = CmbTemplateLocation.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' Only a folder not yet listed is added and made the combo's current text.
            If CmbTemplateLocation.Items.IndexOf(FolderBrowserDialog1.SelectedPath) < 0 Then
                CmbTemplateLocation.Items.Add(FolderBrowserDialog1.SelectedPath)
                CmbTemplateLocation.Text = FolderBrowserDialog1.SelectedPath
            End If

        End If
    End Sub

    Private Sub CmbTemplateLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTemplateLocation.SelectedIndexChanged
        'Fill list box with local templates for the selected category.
        FillListBox(Me.lstTemplateCategory, CmbTemplateLocation.Text)
        lstTemplateCategory.SelectedIndex = 0

    End Sub

    Private Sub btnEditPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPageProperties.Click
        'Show the edit page properties group box
        If GrpEditPageProperties.Visible = True Then
            GrpEditPageProperties.Visible = False
            btnEditPageProperties.Text = LanguageKeyWords.PagePropertiesShow
        Else
            GrpEditPageProperties.Visible = True
            ' Places the panel directly above the button: with the button at Y=500 and a panel
            ' height of 120, the panel's top goes to 380, so its bottom edge meets the button's
            ' top.
            GrpEditPageProperties.Location = New Point(GrpEditPageProperties.Location.X, btnEditPageProperties.Location.Y - GrpEditPageProperties.Height)
            btnEditPageProperties.Text = LanguageKeyWords.PagePropertiesHide
        End If
    End Sub

    ''' <summary>
    ''' Any change to the button's BackColor, however it is made, is copied to the page preview.
    ''' </summary>
    Private Sub btnUpdateFlyerBGColor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateFlyerBGColor.BackColorChanged
        'When the BG color changes then update the background color of the page.
        PicPrintShotcut.BackColor = btnUpdateFlyerBGColor.BackColor

    End Sub

    Private Sub btnUpdateFlyerBGColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateFlyerBGColor.Click
        'Get selected color from the color wheel
        SelectColor(CType(sender, System.Windows.Forms.Control))
    End Sub
#End Region


#Region "Zooming & sizing"
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize fires many times during a drag, while ResizeEnd also fires after a plain move, so
        ' this flag lets ResizeEnd redo the zoom only when the size changed.
        blnFormResize = True

    End Sub

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Try
            If blnFormResize = True Then
                If currentGroup = "grpData" Then
                    ' Keeps the DPI in effect before the zoom is recomputed.
                    lOldDpi = Me.lDpi

                    SetPageAndCtrlZoom()
                End If
            End If

            ' Cleared so that a later move without resizing skips the zoom work.
            blnFormResize = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC358", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SetPageAndCtrlZoom()
        If currentGroup = "grpData" Then
            SetPageZoom(ToolStripCmbFlyerZoom.Text)
            setControlsZoom()
            RefreshLabelControls()
            bReDrawCalled = False
        End If
    End Sub

#End Region

End Class
