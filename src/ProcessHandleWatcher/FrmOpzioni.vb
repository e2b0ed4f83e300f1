' Options dialog that loads the saved user settings into its controls and writes them back with
' My.Settings.Save only when OK is pressed. Load maps stored integers and booleans onto option
' buttons and check boxes, and BtnOk_Click maps them back, so unknown stored values are rewritten
' as the fallback choices. Checking a language button calls LookupTables.Traduci at once as a
' preview, and FormClosed re-applies whichever language is saved. AppStateModule.IsOptionsLoading
' stays True from the start of Load until Shown. The dialog also starts or stops FrmMain's odds
' timer, and can close FrmMain when Load's ElapsedTicks and ExecutableSize values differ.
Namespace ProcessHandleWatcher
Public Class FrmOpzioni

    ''' <summary>
    ''' Every close path ends here: OK, Cancel, the tamper check in Load and the title-bar button.
    ''' The saved language is applied again, so a previewed one that was not saved is undone.
    ''' </summary>
    Private Sub FrmOpzioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        LookupTables.Traduci(My.Settings.Lang)
        ' FrmMain's menu items are turned back on however the dialog closes, including the early
        ' close from Load.
        My.Forms.FrmMain.EnableMenuItems()
    End Sub

    Private Sub FrmOpzioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared again only in FrmOpzioni_Shown, so the flag covers every CheckedChanged and
        ' TextChanged event raised while Load fills the controls.
        AppStateModule.IsOptionsLoading = True

        'Inizializzo il form ripristinando i parametri salvati l'ultima volta

        Me.Icon = ImageResources.GetIcon01()

        ' Only 2, 4 and 6 have their own button; any other stored value shows as no sounds, and OK
        ' then saves it as 0, so a stored 3 comes back as 0.
        Select Case My.Settings.MainSound
            Case 2
                Me.OptTopPair.Checked = True
            Case 4
                Me.OptDoppia.Checked = True
            Case 6
                Me.OptTris.Checked = True
            Case Else
                Me.OptNoSounds.Checked = True
        End Select

        Me.ChkMonsterDraw.Checked = My.Settings.SoundIfMonster

        ' Each pair of option buttons is set from one boolean and its negation, so exactly one
        ' button of the pair is checked whatever was stored.
        Me.OptRpeatRiactivated.Checked = My.Settings.RepeatSound
        Me.OptRepeatImproved.Checked = Not My.Settings.RepeatSound

        Me.ChkPair.Checked = My.Settings.BuzzPair
        Me.ChkStraight.Checked = My.Settings.BuzzStraight
        Me.ChkFlush.Checked = My.Settings.BuzzFlush
        Me.chkColorDeck.Checked = My.Settings.ColorDeck4
        Me.ChkShowOdds.Checked = My.Settings.ShowOdds
        Me.OptBuzzREactivated.Checked = My.Settings.RepeatBuzz
        Me.OptBuzzChanged.Checked = Not My.Settings.RepeatBuzz

        ' Case 2 and Case Else pick the same button, so an out-of-range value such as 5 shows
        ' panel 2 and is saved back as 2.
        Select Case My.Settings.ShowPanel
            Case 0
                Me.OptPanel0.Checked = True
            Case 1
                Me.OptPanel1.Checked = True
            Case 2
                Me.OptPanel2.Checked = True
            Case Else
                Me.OptPanel2.Checked = True
        End Select
        Me.ChkBrackets.Checked = My.Settings.Brackets
        Me.chkAddDraws.Checked = My.Settings.AddDraws
        Select Case My.Settings.HandStrength
            Case 1
                Me.OptHoleCards1.Checked = True
            Case 2
                Me.OptHoleCards2.Checked = True
            Case Else
                Me.OptHoleCards0.Checked = True
        End Select

        ' Checking a language button here can raise its CheckedChanged handler, which calls
        ' Traduci with the saved language; any value not matched falls back to English.
        If My.Settings.Lang = ItalianLanguage Then
            Me.optIta.Checked = True
        ElseIf My.Settings.Lang = FrenchLanguage Then
            Me.optFra.Checked = True
        ElseIf My.Settings.Lang = HW.Dizionario.Esp Then
            Me.optEsp.Checked = True
        ElseIf My.Settings.Lang = HW.Dizionario.Rus Then
            Me.optRus.Checked = True
        Else 'Use English for default
            Me.optEng.Checked = True
        End If

        ' Zero means letters and any other value means numbers; OK always writes 1 for numbers.
        If My.Settings.PosDisplay = 0 Then
            Me.optLetters.Checked = True
        Else
            Me.OptNumbers.Checked = True
        End If

        Me.cmbSuperBuzzs.Text = My.Settings.SuperBuzzs.ToString(Globalization.CultureInfo.CurrentCulture)

        Me.txtSuperBB.Text = My.Settings.SuperBB.ToString(Globalization.CultureInfo.CurrentCulture)

        ' Only 13 selects KK; any other value, for example 12, selects AA and is saved back by OK
        ' as 14.
        Select Case My.Settings.AlertCards
            Case 13
                Me.optKK.Checked = True
            Case Else
                Me.optAA.Checked = True
        End Select

        ' The same enable rule as cmbSuperBuzzs_SelectedIndexChanged, applied here so the preflop
        ' controls match the loaded text even when that event is not raised.
        Select Case Me.cmbSuperBuzzs.Text
            Case My.Resources.StrEnableSuperBuzzs
                Me.lblPreflopBuzzs.Enabled = False
                Me.txtSuperBB.Enabled = False
                Me.optAA.Enabled = False
                Me.optKK.Enabled = False
            Case Else
                Me.lblPreflopBuzzs.Enabled = True
                Me.txtSuperBB.Enabled = True
                Me.optAA.Enabled = True
                Me.optKK.Enabled = True
        End Select

        ' When the two values differ, ReportTampering is called and both this form and FrmMain are
        ' closed; this form's FormClosed still runs and re-enables FrmMain's menu items.
        If LookupTables.ElapsedTicks <> LookupTables.ExecutableSize Then
            LookupTables.ReportTampering("")
            Me.Close()

            My.Forms.FrmMain.Close()

        End If
        ' Gives the Cancel button the initial focus.
        Me.BtnCancel.Select() 'Focus
    End Sub

    Private Sub FrmOpzioni_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Load has finished and the form is visible, so later control events come from the user.
        AppStateModule.IsOptionsLoading = False
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click

        'Aggiorno le opzioni e salvo 
        If Me.OptTopPair.Checked Then
            My.Settings.MainSound = 2
        ElseIf Me.OptDoppia.Checked Then
            My.Settings.MainSound = 4
        ElseIf Me.OptTris.Checked Then
            My.Settings.MainSound = 6
        Else
            My.Settings.MainSound = 0
        End If

        My.Settings.SoundIfMonster = Me.ChkMonsterDraw.Checked
        My.Settings.RepeatSound = Me.OptRpeatRiactivated.Checked
        My.Settings.BuzzPair = Me.ChkPair.Checked
        My.Settings.BuzzStraight = Me.ChkStraight.Checked
        My.Settings.BuzzFlush = Me.ChkFlush.Checked
        My.Settings.RepeatBuzz = Me.OptBuzzREactivated.Checked
        If Me.OptPanel0.Checked Then
            My.Settings.ShowPanel = 0
        ElseIf Me.OptPanel1.Checked Then
            My.Settings.ShowPanel = 1
        Else
            My.Settings.ShowPanel = 2
        End If
        My.Settings.Brackets = Me.ChkBrackets.Checked
        My.Settings.AddDraws = Me.chkAddDraws.Checked
        If Me.OptHoleCards1.Checked Then
            My.Settings.HandStrength = 1
        ElseIf Me.OptHoleCards2.Checked Then
            My.Settings.HandStrength = 2
        Else
            My.Settings.HandStrength = 0
        End If
        My.Settings.ColorDeck4 = Me.chkColorDeck.Checked
        My.Settings.ShowOdds = Me.ChkShowOdds.Checked

        ' Ho compiuto il check? false|true
        If Me.ChkShowOdds.Checked Then
            ' Il timer delle odds è attivo? false|True
            If Not My.Forms.FrmMain.OddsFileTimer.Enabled Then
                ' Ora non è attivo ma deve essere attivo
                My.Forms.FrmMain.OddsFileTimer.Start()
            End If
        Else
            ' Non ho compiuto il check
            My.Forms.FrmMain.OddsFileTimer.Stop()
        End If

        ' Saving the language here matters because Me.Close below raises FormClosed, which calls
        ' Traduci with My.Settings.Lang; the previewed language therefore stays only when OK is
        ' pressed.
        If Me.optIta.Checked Then
            My.Settings.Lang = ItalianLanguage
        ElseIf Me.optFra.Checked Then
            My.Settings.Lang = FrenchLanguage
        ElseIf Me.optEsp.Checked Then
            My.Settings.Lang = HW.Dizionario.Esp
        ElseIf Me.optRus.Checked Then
            My.Settings.Lang = HW.Dizionario.Rus
        Else
            My.Settings.Lang = EnglishLanguage
        End If

        If Me.optLetters.Checked Then
            My.Settings.PosDisplay = 0
        Else
            My.Settings.PosDisplay = 1
        End If

        ' CInt parses the text as a number and rounds halves to even, so a SuperBB entry of 2.5 is
        ' stored as 2 when the culture uses a dot.
        My.Settings.SuperBuzzs = CInt(Me.cmbSuperBuzzs.Text)

        My.Settings.SuperBB = CInt(Me.txtSuperBB.Text)

        ' AA is stored as 14 and KK as 13, matching the Case 13 test in Load.
        Select Case optAA.Checked
            Case True
                My.Settings.AlertCards = 14
            Case Else
                My.Settings.AlertCards = 13
        End Select

        ' Save runs before Close so the values FormClosed reads are already the new ones.
        My.Settings.Save()

        Me.Close()

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        ' Each panel handler draws a one-pixel SteelBlue border around the panel's whole area.
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel3.Width, .Height = Me.Panel3.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel2.Width, .Height = Me.Panel2.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel1.Width, .Height = Me.Panel1.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel9.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel9.Width, .Height = Me.Panel9.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel6.Width, .Height = Me.Panel6.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel8.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel8.Width, .Height = Me.Panel8.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel10.Width, .Height = Me.Panel10.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel4.Width, .Height = Me.Panel4.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel11_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel11.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel11.Width, .Height = Me.Panel11.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel5.Width, .Height = Me.Panel5.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel7.Width, .Height = Me.Panel7.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
        ' Panel7 also gets a dark gray separator 70 pixels from its top, inset 5 pixels from each
        ' side.
        e.Graphics.DrawLine(System.Drawing.Pens.DarkGray, 5, 70, Me.Panel7.Width - 5, 70)

    End Sub

    Private Sub Panel12_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel12.Width, .Height = Me.Panel12.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub Panel13_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel13.Paint
        Dim r As New Rectangle With {.X = 0, .Y = 0, .Width = Me.Panel13.Width, .Height = Me.Panel13.Height}
        System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, Color.SteelBlue, Windows.Forms.ButtonBorderStyle.Solid)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ' Restores the saved language in place of any previewed one; nothing else needs undoing
        ' because settings are only written by OK.
        LookupTables.Traduci(My.Settings.Lang)
        Me.Close()
    End Sub

    Private Sub BtnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDefault.Click
        ' Only the controls are reset; the language is left alone, and nothing is saved until OK
        ' is pressed.
        Me.OptNoSounds.Checked = True
        Me.ChkMonsterDraw.Checked = True
        Me.OptRepeatImproved.Checked = True
        Me.ChkPair.Checked = False
        Me.ChkStraight.Checked = False
        Me.ChkFlush.Checked = False
        Me.chkColorDeck.Checked = False
        Me.ChkShowOdds.Checked = False
        Me.OptBuzzChanged.Checked = True
        Me.OptPanel2.Checked = True
        Me.ChkBrackets.Checked = True
        Me.chkAddDraws.Checked = True
        Me.OptHoleCards0.Checked = True
        Me.optLetters.Checked = True
        Me.cmbSuperBuzzs.Text = TextResources.GetString55()
        ' Setting this text raises txtSuperBB_TextChanged, so the default goes through the same
        ' numeric check as typed input.
        Me.txtSuperBB.Text = TextResources.GetString06()
        Me.optAA.Checked = True
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Dim LangDir As String

        ' Only Italian and French have their own help folder; Spanish, Russian and English all
        ' open the English file.
        If My.Settings.Lang = ItalianLanguage Then
            LangDir = ItalianLanguage
        ElseIf My.Settings.Lang = FrenchLanguage Then
            LangDir = FrenchLanguage
        Else
            LangDir = EnglishLanguage
        End If

        ' The path is built as StartupPath\Help\<lang>\<lang>PSHandWatcher.chm, opened at the
        ' HelpTopics.FrmOpzioni topic.
        Help.ShowHelp(Me, Windows.Forms.Application.StartupPath & "\Help\" & LangDir & "\" & LangDir & "PSHandWatcher.chm", Windows.Forms.HelpNavigator.Topic, HelpTopics.FrmOpzioni)

    End Sub

    Private Sub optFra_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFra.CheckedChanged
        ' CheckedChanged also fires on the button that loses its check, so the test makes each
        ' switch translate only once, to the newly chosen language.
        If Me.optFra.Checked Then
            LookupTables.Traduci(FrenchLanguage)
        End If
    End Sub

    Private Sub optIta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIta.CheckedChanged
        If Me.optIta.Checked Then
            LookupTables.Traduci(ItalianLanguage)
        End If
    End Sub

    Private Sub optEsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEsp.CheckedChanged
        If Me.optEsp.Checked Then
            LookupTables.Traduci(HW.Dizionario.Esp)
        End If
    End Sub

    Private Sub optRus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRus.CheckedChanged
        If Me.optRus.Checked Then
            LookupTables.Traduci(HW.Dizionario.Rus)
        End If
    End Sub

    Private Sub txtSuperBB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSuperBB.MouseClick
        ' Selecting everything on click lets a new value replace the old one instead of being
        ' added to it.
        Me.txtSuperBB.SelectAll()
    End Sub

    Private Sub txtSuperBB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSuperBB.TextChanged
        ' Empty text also fails IsNumeric, so clearing the box shows the modal message and brings
        ' back the saved value.
        If Not IsNumeric(Me.txtSuperBB.Text) Then
            My.Forms.FrmTxtError.Error_List_Figure.Image = System.Drawing.SystemIcons.Information.ToBitmap()
            My.Forms.FrmTxtError.Error_List_Txt.Text = Messages.GetText17()

            My.Forms.FrmTxtError.ShowDialog()

            ' Resetting the text raises this handler again, but the saved value is numeric, so it
            ' stops after one pass.
            Me.txtSuperBB.Text = My.Settings.SuperBB.ToString(Globalization.CultureInfo.CurrentCulture)

            Me.txtSuperBB.SelectAll()
        End If
    End Sub

    Private Sub cmbSuperBuzzs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSuperBuzzs.SelectedIndexChanged
        ' When the combo shows the StrEnableSuperBuzzs resource text, the preflop label, the
        ' SuperBB box and the AA/KK buttons are disabled; any other text enables them.
        Select Case Me.cmbSuperBuzzs.Text
            Case My.Resources.StrEnableSuperBuzzs
                Me.lblPreflopBuzzs.Enabled = False
                Me.txtSuperBB.Enabled = False
                Me.optAA.Enabled = False
                Me.optKK.Enabled = False
            Case Else
                Me.lblPreflopBuzzs.Enabled = True
                Me.txtSuperBB.Enabled = True
                Me.optAA.Enabled = True
                Me.optKK.Enabled = True
        End Select
    End Sub

    Private Sub optEng_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optEng.CheckedChanged
        ' English is also the fallback in Load and in OK when no other language button is checked.
        If Me.optEng.Checked Then
            LookupTables.Traduci(EnglishLanguage)
        End If
    End Sub
End Class
End Namespace
