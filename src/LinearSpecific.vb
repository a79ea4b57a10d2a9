''' <summary>
''' Provides the form's linear-barcode settings handlers: each control event copies its value into
''' the shared Barcode object and then redraws the preview by assigning getImage() to PicBox. Every
''' handler returns at once while OnStartUp is True, so setting controls during startup does not
''' push values or redraw. Numeric text is read with Val, which parses only the leading number and
''' gives 0 for text that isn't numeric. Changing the symbology also shows, hides, enables or
''' disables the related controls.
''' </summary>
Public Class LinearSpecific
    Inherits CommonImpementation

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread; the form's default
    ''' instance is then run as the main window.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(My.Forms.LinearSpecific)
    End Sub

    Private Sub TextSpacing_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTextSpacing.TextChanged
        If OnStartUp = True Then Exit Sub

        ' Val means text such as "3abc" gives 3 and empty text gives 0.
        Barcode.CharacterGrouping = Val(txtTextSpacing.Text)

        PicBox.Image = getImage()
    End Sub

    Private Sub chkShowCheckDigit_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkShowCheckDigit.CheckedChanged
        If OnStartUp = True Then Exit Sub

        If Me.chkShowCheckDigit.Checked Then
            Barcode.CheckCharacterInText = True
        Else
            Barcode.CheckCharacterInText = False
        End If

        PicBox.Image = getImage()
    End Sub

    Private Sub chkUseCheckDigit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseCheckDigit.CheckedChanged
        If OnStartUp = True Then Exit Sub

        ' This comparison is case-sensitive and uses the combo's text, so only the exact text
        ' "CODE128" shows the note; the setting is applied afterwards either way.
        If Me.cboSymbology.Text = "CODE128" Then
            MsgBox("NOTE: The Use Check Digit setting has no effect for Code 128 because Code 128 requires a MOD 103 check digit that cannot usually be entered manually.")
        End If
        If Me.chkUseCheckDigit.Checked Then
            Barcode.CheckCharacter = True
        Else
            Barcode.CheckCharacter = False
        End If

        PicBox.Image = getImage()
    End Sub

    Private Sub ShortBar_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtShortBar.TextChanged
        If OnStartUp = True Then Exit Sub

        ' Only heights strictly between 0 and 10 are accepted; zero, negative or larger entries
        ' fall back to the fixed short-bar height.
        If (Val(Me.txtShortBar.Text) > 0 And Val(Me.txtShortBar.Text) < 10) Then
            If mnuSetToMetric.Checked = True Then
                Barcode.PostnetHeightShort = Val(Me.txtShortBar.Text)

            Else
                ' In inch mode the entry is converted to centimetres first, so the Barcode
                ' property always holds centimetres.
                Barcode.PostnetHeightShort = Val(ConvertInchestoCM(Me.txtShortBar.Text))

            End If
        Else
            Barcode.PostnetHeightShort = "0.127"

        End If
        PicBox.Image = getImage()

    End Sub

    Private Sub W2NRatio_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtW2NRatio.TextChanged
        If OnStartUp = True Then Exit Sub

        ' Out-of-range ratios are ignored without a redraw, so the previous ratio stays in effect.
        If (Val(Me.txtW2NRatio.Text) > 0 And Val(Me.txtW2NRatio.Text) < 10) Then
            Barcode.NarrowToWideRatio = Val(Me.txtW2NRatio.Text)
            PicBox.Image = getImage()
        End If

    End Sub

    Private Sub cboSymbology_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSymbology.SelectedIndexChanged
        If OnStartUp = True Then Exit Sub

        Barcode.SymbologyID = Barcode.sybologyIDfromName(Me.cboSymbology.SelectedItem)

        ' added for 3.281 because the default width for postnet and planet are wrong
        If Barcode.SymbologyID.ToString.Equals("Postnet") Or Barcode.SymbologyID.ToString.Equals("Planet") Then
            If mnuSetToMetric.Checked = True Then
                Barcode.XDimensionCM = ".045"
                txtXCM.Text = ".045"
            Else
                ' In inch mode only the text box is updated: the 0.045 cm width is converted to
                ' inches and shown multiplied by 1000.
                txtXCM.Text = Val(ConvertCMtoInches(".045")) * 1000

            End If
        End If

        ' The postal symbologies hide the tilde and check-digit options and show the short-bar
        ' height field; all others do the reverse.
        If Barcode.SymbologyID.ToString.Equals("IntelligentMail") Or Barcode.SymbologyID.ToString.Equals("Postnet") Or Barcode.SymbologyID.ToString.Equals("Planet") Then
            ApplyTilde.Visible = False
            chkUseCheckDigit.Visible = False
            txtShortBar.Visible = True
            lblShortBar.Visible = True

        Else
            ApplyTilde.Visible = True
            chkUseCheckDigit.Visible = True
            txtShortBar.Visible = False
            lblShortBar.Visible = False

        End If

        ' Tilde processing is offered only for Code128 and UCC128 and stays visible but disabled
        ' for the other non-postal symbologies.
        If Barcode.SymbologyID.ToString.Equals("Code128") Or Barcode.SymbologyID.ToString.Equals("UCC128") Then
            ApplyTilde.Enabled = True
        Else
            ApplyTilde.Enabled = False
        End If

        PicBox.Image = getImage()
    End Sub

    Private Sub TextBearerVertical_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBearerVertical.TextChanged
        If OnStartUp = True Then Exit Sub

        Barcode.BearerBarVertical = Val(txtBearerVertical.Text)

        PicBox.Image = getImage()
    End Sub

    Private Sub TextBearerHorizontal_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtBearerHorizontal.TextChanged
        If OnStartUp = True Then Exit Sub

        Barcode.BearerBarHorizontal = Val(txtBearerHorizontal.Text)

        PicBox.Image = getImage()
    End Sub

    Private Sub TextWhiteBarIncrease_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtWhiteBarIncrease.TextChanged
        If OnStartUp = True Then Exit Sub

        Dim whiteBarIncrease As String = Me.txtWhiteBarIncrease.Text
        Dim increase As Single = Val(Me.txtWhiteBarIncrease.Text)
        ' A percent sign counts only as the last character. For example, "25%" gives Val 25, which
        ' becomes 0.25, while "25" stays 25.
        If (whiteBarIncrease.IndexOf("%") > -1 And whiteBarIncrease.IndexOf("%") = whiteBarIncrease.Length - 1) Then
            increase = increase / 100
        End If
        Barcode.WhiteBarIncrease = increase
        PicBox.Image = getImage()
    End Sub
End Class
