' Shows a splash or about form whose captions and tooltips come from formatted resource strings,
' and which reports license status and accepts a license key. Load fills in the text and then
' calls p_Resize, which sets which license controls are visible from the current options. Entering
' a key writes it to the options and runs p_Resize again. Every exit goes through p_Close; the
' Continue, Help and Purchase buttons first pass through p_SaveAndClose to store the show-splash
' choice. BShowAsAboutDialogue must be set before the form loads.
Namespace CydeTor
Public Class F_Splash

    ''' <summary>
    ''' Chooses OK or Continue wording in Load and keeps the license controls visible in p_Resize.
    ''' </summary>
    Friend BShowAsAboutDialogue As Boolean = False

    Private Sub frmSplash_Load (sender As Object, e As EventArgs) _
        Handles MyBase.Load

        Me.StartPosition = FormStartPosition.CenterParent

        Me.Text = f_Format (My.Resources.T_SplashCaption)
        Me.lblSplashVersion.Text = f_Format (My.Resources.T_SplashVersion)

        Me.grpLicense.Text = f_Format (My.Resources.T_SplashLicense)
        ' Cropping both before and after f_Format cuts the text at a line-feed or %lf% marker,
        ' whether it is in the resource or appears only after formatting.
        Me.btnEnter.Text = f_CropShortcut (f_Format (f_CropShortcut (My.Resources.T_BtnEnterCaption)))
        p_SetToolTip (Me.tipEnter, Me.btnEnter,
                      f_Format (f_CropShortcut (My.Resources.T_BtnEnterTip)))

        Me.chkShowSplash.Text = f_Format (f_CropShortcut (My.Resources.T_ChkShowSplashCaption))
        ' The tooltip is formatted with the cropped tab caption as its argument.
        p_SetToolTip (Me.tipShowSplash, Me.chkShowSplash,
                      f_Format (My.Resources.T_ChkShowSplashTip,
                                f_Format (f_CropShortcut (My.Resources.T_TabCaption))))

        Me.btnHelp.Text = f_CropShortcut (f_Format (f_CropShortcut (My.Resources.T_BtnHelpCaption)))
        p_SetToolTip (Me.tipHelp, Me.btnHelp, f_Format (My.Resources.T_BtnHelpTip))

        Me.btnPurchase.Text = f_CropShortcut (f_Format (f_CropShortcut (My.Resources.T_BtnPurchaseCaption)))
        p_SetToolTip (Me.tipPurchase, Me.btnPurchase, f_Format (My.Resources.T_BtnPurchaseTip))

        If Not BShowAsAboutDialogue Then
            Me.btnContinue.Text = f_CropShortcut (f_Format (f_CropShortcut (My.Resources.T_BtnContinueCaption)))
            p_SetToolTip (Me.tipContinue,
                          Me.btnContinue,
                          f_Format (My.Resources.T_BtnContinueTip))
        Else
            Me.btnContinue.Text = f_CropShortcut (f_Format (f_CropShortcut (My.Resources.T_BtnOKCaption)))
            p_SetToolTip (Me.tipContinue, Me.btnContinue,
                          f_Format (f_CropShortcut (My.Resources.T_BtnOKTip)))
        End If
        ' Gives the Continue or OK button initial focus.
        Me.btnContinue.Select ()

        p_Resize ()
    End Sub

    Private Sub p_Resize ()
        ' Not binds tighter than Or, so this is true when the key is not non-expiring or the form
        ' is an about box. For example, a non-expiring key in splash mode gives False, which hides
        ' the key box, Enter and Purchase.
        Dim B_LicenseRequest As Boolean =
                Not OOptions.License.LicenseStatus = ClsLicense.EnumLicenseKeyStatus.LksNonExpiring _
                Or BShowAsAboutDialogue

        Me.lblLicenseStatus.Text = OOptions.License.LicenseStatusAsString
        Me.lblLicenseStatus.BackColor = OOptions.License.LicenseStatusAsColor
        Me.txtLicense.Visible = B_LicenseRequest
        Me.btnEnter.Visible = B_LicenseRequest
        If B_LicenseRequest Then
            ' Setting Text raises TextChanged, which enables Enter, so the disable must come after
            ' it.
            Me.txtLicense.Text = OOptions.License.KeyText
            Me.btnEnter.Enabled = False
        End If

        Me.chkShowSplash.Checked = OOptions.ShowSplash
        ' When ForceSplash is set the box is locked, and p_SaveAndClose does not write it back.
        Me.chkShowSplash.Enabled = Not OOptions.ForceSplash

        Me.btnPurchase.Visible = B_LicenseRequest
    End Sub

    Private Sub panelSplash_Click (sender As Object, e As EventArgs) _
        Handles panelSplash.Click
        p_Close ()
    End Sub

    Private Sub picSplashTitle_Click (sender As Object, e As EventArgs)
        p_Close ()
    End Sub

    Private Sub lblSplashTitle_Click (sender As Object, e As EventArgs)
        p_Close ()
    End Sub

    Private Sub lblSplashVersion_Click (sender As Object, e As EventArgs) _
        Handles lblSplashVersion.Click
        p_Close ()
    End Sub

    Private Sub lblSplashBody_Click (sender As Object, e As EventArgs)
        p_Close ()
    End Sub

    Private Sub lblSplashCopyright_Click (sender As Object, e As EventArgs)
        p_Close ()
    End Sub

    Private Sub p_txtLicense_TextChanged (sender As Object, e As EventArgs) _
        Handles txtLicense.TextChanged
        Me.btnEnter.Enabled = True
    End Sub

    Private Sub btnEnter_Click (sender As Object, e As EventArgs) Handles btnEnter.Click
        ' Stores the typed key, then refreshes the version text and license controls from the
        ' options.
        OOptions.License.KeyText = Me.txtLicense.Text
        Me.lblSplashVersion.Text = f_Format (My.Resources.T_SplashVersion)
        p_Resize ()
    End Sub

    Private Sub p_Purchase_Click (sender As Object, e As EventArgs) _
        Handles btnPurchase.Click
        ' Opens the purchase address through the shell before saving and closing.
        Process.Start (My.Resources.Buy_URL)
        p_SaveAndClose ()
    End Sub

    Private Sub frmSplash_KeyDown (oSender As Object,
                                    oKeyEventArgs As KeyEventArgs) _
        Handles MyBase.KeyDown
        p_ConsumeF1Key (oKeyEventArgs)
    End Sub

    Private Sub p_ConsumeF1Key (ByRef oKeyEventArgs As KeyEventArgs)
        ' KeyPreview lets the form see F1 before the focused control does.
        If oKeyEventArgs.KeyCode = Keys.F1 Then
            ' Marking it handled stops F1 from reaching the focused control.
            oKeyEventArgs.Handled = True
            p_MyHelp ()
        End If
    End Sub

    Private Sub p_Help_Click (sender As Object, e As EventArgs) _
        Handles btnHelp.Click
        p_MyHelp ()
        p_SaveAndClose ()
    End Sub

    Private Sub p_MyHelp ()
        Process.Start ("https://www.vendor.example/support/")
    End Sub

    Private Sub p_Continue_Click (sender As Object, e As EventArgs) _
        Handles btnContinue.Click
        p_SaveAndClose ()
    End Sub

    Private Sub p_SaveAndClose ()
        If Not OOptions.ForceSplash Then
            ' ShowSplash is stored only when the splash is not forced.
            OOptions.ShowSplash = Me.chkShowSplash.Checked
        End If
        p_Close ()
    End Sub

    Private Sub p_Close ()
        Me.Close ()
    End Sub

    ''' <summary>
    ''' Returns the caption up to the first line-feed, then up to the first literal %lf%. A marker
    ''' at index 0 is kept because the test needs a position above zero. For example, "Enter" &amp;
    ''' vbLf &amp; "Alt+E" becomes "Enter", and "" comes back unchanged.
    ''' </summary>
    Friend Function f_CropShortcut (sCaption As String) As String
        Dim SCropStrings As String() = {vbLf, "%lf%"}
        For Each SCropString As String In SCropStrings
            Dim ITabPosition As Integer = sCaption.IndexOf (SCropString, StringComparison.Ordinal)
            If ITabPosition > 0 Then
                sCaption = sCaption.Substring (0, ITabPosition)
            End If
        Next
        Return sCaption
    End Function

End Class
End Namespace
