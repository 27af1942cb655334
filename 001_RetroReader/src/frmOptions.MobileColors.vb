' Handles two web color pickers on the mobile tab, one for the sample text's font color and one
' for its background. On OK, or when the background picker opens, the picker's chosen color is
' copied into a form-level Color and into a name string from ProperNameFromColor, and the sample
' textbox is recolored as a preview. Cancel writes that saved Color back into the picker, so the
' Color field must already be set by one of those handlers. Opening the background picker hides
' the font picker panel first.
Imports System.Management
Imports System.Media
Imports Microsoft
Imports AgentObjects
Imports SpeechLib
Imports System.Net.Sockets
Imports vb = Microsoft.VisualBasic

Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signature for a handler that is passed the name of the picker that closed.
    ''' </summary>
    Public Delegate Sub WebColorPickerClosedEventHandler(wcpName As String)

    'Some stuff needed for the mobile tab...

    Dim tmpColorMobileFont As Color
    ''' <summary>
    ''' Last confirmed background color, which Cancel restores into WebColorPicker3.
    ''' </summary>
    Dim tmpColorMobileBackground As Color
    ''' <summary>
    ''' Display name of the confirmed background color, kept alongside the Color value.
    ''' </summary>
    Dim tmpMobileBG_Color As String
    Dim tmpMobileFG_Color As String

    ''' <summary>
    ''' Makes the chosen font color the new baseline, so a later Cancel returns to it rather than to
    ''' the older color.
    ''' </summary>
    Private Sub cmdOkayMobileFontColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdOkayMobileFontColor.Click
        tmpColorMobileFont = WebColorPicker2.UCI_ChosenColor
        WebColorPicker2.UCI_OriginalColor = tmpColorMobileFont
        WebColorPicker2.pbSelectedColorChip.BackColor = tmpColorMobileFont
        ' The label reads "Name - R,G,B", for example "Red - 255,0,0". It uses the raw Color.Name,
        ' while Cancel passes the name through ProperNameFromColor.
        WebColorPicker2.lblChosenColor.Text = WebColorPicker2.UCI_ChosenColor.Name & " - " & WebColorPicker2.UCI_ChosenColor.R.ToString & "," & WebColorPicker2.UCI_ChosenColor.G.ToString & "," & WebColorPicker2.UCI_ChosenColor.B.ToString
        tmpMobileFG_Color = ProperNameFromColor(tmpColorMobileFont.Name)
        tbMobileSampleText.ForeColor = tmpColorMobileFont
        MobileForegroundColorPickerPanel.Visible = False
    End Sub


    ''' <summary>
    ''' Drops the picker's pending choice by setting both the original and chosen colors to the
    ''' saved one. The sample text and tmpMobileFG_Color are left as they were.
    ''' </summary>
    Private Sub cmdCancelMobileFontColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelMobileFontColor.Click
        'Set these original colors for the panel to orig
        WebColorPicker2.UCI_OriginalColor = tmpColorMobileFont
        WebColorPicker2.UCI_ChosenColor = tmpColorMobileFont
        'Now methodically reset the display bars and labels and color chips etc
        WebColorPicker2.lblChosenColor.Text = ProperNameFromColor(tmpColorMobileFont.Name) & " - " & tmpColorMobileFont.R.ToString & "," & tmpColorMobileFont.G.ToString & "," & tmpColorMobileFont.B.ToString
        WebColorPicker2.pbSelectedColorChip.BackColor = tmpColorMobileFont

        MobileForegroundColorPickerPanel.Visible = False 'hide wcp panel

    End Sub

    ''' <summary>
    ''' Takes the picker's current choice as the baseline and previews it before the panel is shown.
    ''' </summary>
    Private Sub cmdShowMobileBackColorSelector_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdShowMobileBackColorSelector.Click
        MobileForegroundColorPickerPanel.Visible = False
        tmpColorMobileBackground = WebColorPicker3.UCI_ChosenColor
        WebColorPicker3.UCI_OriginalColor = tmpColorMobileBackground
        WebColorPicker3.pbSelectedColorChip.BackColor = tmpColorMobileBackground
        WebColorPicker3.lblChosenColor.Text = WebColorPicker3.UCI_ChosenColor.Name & " - " & WebColorPicker3.UCI_ChosenColor.R.ToString & "," & WebColorPicker3.UCI_ChosenColor.G.ToString & "," & WebColorPicker3.UCI_ChosenColor.B.ToString
        tmpMobileBG_Color = ProperNameFromColor(tmpColorMobileBackground.Name)
        tbMobileSampleText.BackColor = tmpColorMobileBackground
        MobileBackgroundColorPickerPanel.Visible = True

    End Sub

    ''' <summary>
    ''' Restores WebColorPicker3 to the saved background color and leaves the preview unchanged.
    ''' </summary>
    Private Sub cmdCancelMobileBackgroundColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelMobileBackgroundColor.Click
        'Set these original colors for the panel to orig
        WebColorPicker3.UCI_OriginalColor = tmpColorMobileBackground
        WebColorPicker3.UCI_ChosenColor = tmpColorMobileBackground
        'Now methodically reset the display bars and labels and color chips etc
        WebColorPicker3.lblChosenColor.Text = ProperNameFromColor(tmpColorMobileBackground.Name) & " - " & tmpColorMobileBackground.R.ToString & "," & tmpColorMobileBackground.G.ToString & "," & tmpColorMobileBackground.B.ToString
        WebColorPicker3.pbSelectedColorChip.BackColor = tmpColorMobileBackground
        MobileBackgroundColorPickerPanel.Visible = False 'hide wcp panel

    End Sub

    ''' <summary>
    ''' Same steps as the font OK handler, applied to the background picker.
    ''' </summary>
    Private Sub cmdOkayMobileBackgroundColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdOkayMobileBackgroundColor.Click
        tmpColorMobileBackground = WebColorPicker3.UCI_ChosenColor
        WebColorPicker3.UCI_OriginalColor = tmpColorMobileBackground
        WebColorPicker3.pbSelectedColorChip.BackColor = tmpColorMobileBackground
        WebColorPicker3.lblChosenColor.Text = WebColorPicker3.UCI_ChosenColor.Name & " - " & WebColorPicker3.UCI_ChosenColor.R.ToString & "," & WebColorPicker3.UCI_ChosenColor.G.ToString & "," & WebColorPicker3.UCI_ChosenColor.B.ToString
        tmpMobileBG_Color = ProperNameFromColor(tmpColorMobileBackground.Name)
        tbMobileSampleText.BackColor = tmpColorMobileBackground
        MobileBackgroundColorPickerPanel.Visible = False
    End Sub
End Class
