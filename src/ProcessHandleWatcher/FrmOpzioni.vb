Namespace ProcessHandleWatcher
Public Class FrmOpzioni

    ''' <summary>
    ''' Every close path ends here: OK, Cancel, the tamper check in Load and the title-bar button.
    ''' </summary>
    Private Sub FrmOpzioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyServices.Forms.Poker.DisposeOpzioni()
    End Sub

    Private Sub FrmOpzioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This flag is True only from Load until the form is first shown.
        AppStateModule.IsEnabled = True

        'Inizializzo il form ripristinando i parametri salvati l'ultima volta

        Me.Icon = ImageResources.GetIcon01()

        ' Only 2, 4 and 6 have their own radio. Any other stored value shows "no sounds", and OK
        ' then saves it as 0.
        Select Case Options.Istanza.MainSound
            Case 2
                Me.OptTopPair.Checked = True
            Case 4
                Me.OptDoppia.Checked = True
            Case 6
                Me.OptTris.Checked = True
            Case Else
                Me.OptNoSounds.Checked = True
        End Select

        Me.ChkMonsterDraw.Checked = Options.Istanza.SoundIfMonster

        ' Both radios come from one Boolean, so exactly one of the pair is checked.
        Me.OptRpeatRiactivated.Checked = Options.Istanza.RepeatSound
        Me.OptRepeatImproved.Checked = Not Options.Istanza.RepeatSound

        Me.ChkPair.Checked = Options.Istanza.BuzzPair
        Me.ChkStraight.Checked = Options.Istanza.BuzzStraight
        Me.ChkFlush.Checked = Options.Istanza.BuzzFlush
        Me.chkColorDeck.Checked = Options.Istanza.ColorDeck4
        Me.ChkShowOdds.Checked = Options.Istanza.ShowOdds
        ' The same one-Boolean rule applies to the buzz pair.
        Me.OptBuzzREactivated.Checked = Options.Istanza.RepeatBuzz
        Me.OptBuzzChanged.Checked = Not Options.Istanza.RepeatBuzz

        ' Any value other than 0 or 1 shows panel option 2, and OK saves it as 2.
        Select Case Options.Istanza.ShowPanel
            Case 0
                Me.OptPanel0.Checked = True
            Case 1
                Me.OptPanel1.Checked = True
            Case 2
                Me.OptPanel2.Checked = True
            Case Else
                Me.OptPanel2.Checked = True
        End Select
        Me.ChkBrackets.Checked = Options.Istanza.Brackets
        Me.chkAddDraws.Checked = Options.Istanza.AddDraws
        ' Unknown values show option 0 and are saved back as 0.
        Select Case Options.Istanza.HandStrength
            Case 1
                Me.OptHoleCards1.Checked = True
            Case 2
                Me.OptHoleCards2.Checked = True
            Case Else
                Me.OptHoleCards0.Checked = True
        End Select

        ' Any unknown code shows English, and OK saves it as "ENG".
        If Options.Istanza.Lang = "ITA" Then
            Me.optIta.Checked = True
        ElseIf Options.Istanza.Lang = "FRA" Then
            Me.optFra.Checked = True
        ElseIf Options.Istanza.Lang = CStr(HW.Dizionario.Esp) Then
            Me.optEsp.Checked = True
        ElseIf Options.Istanza.Lang = CStr(HW.Dizionario.Rus) Then
            Me.optRus.Checked = True
        Else 'Use English for default
            Me.optEng.Checked = True
        End If

        ' Only 0 means letters. Any other value shows numbers and is saved back as 1.
        If Options.Istanza.PosDisplay = 0 Then
            Me.optLetters.Checked = True
        Else
            Me.OptNumbers.Checked = True
        End If

        Me.cmbSuperBuzzs.Text = Options.Istanza.SuperBuzzs.ToString(Globalization.CultureInfo.CurrentCulture)

        Me.txtSuperBB.Text = Options.Istanza.SuperBB.ToString(Globalization.CultureInfo.CurrentCulture)

        ' 13 selects KK. Every other value selects AA, which OK saves as 14.
        Select Case Options.Istanza.AlertCards
            Case 13
                Me.optKK.Checked = True
            Case Else
                Me.optAA.Checked = True
        End Select

        ' This must match cmbSuperBuzzs_SelectedIndexChanged. When the combo shows
        ' StrEnableSuperBuzzs, the preflop threshold and AA/KK choice are disabled.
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

        If LookupTables.ElapsedTicks <> LookupTables.ExecutableSize Then
            LookupTables.ReportTampering("")
            Me.Close()

            MyServices.Forms.Poker.Close()

        End If
        Me.BtnCancel.Select() 'Focus
    End Sub

    Private Sub FrmOpzioni_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        AppStateModule.IsEnabled = False
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click

        'Aggiorno le opzioni e salvo 
        If Me.OptTopPair.Checked Then
            Options.Istanza.MainSound = 2
        ElseIf Me.OptDoppia.Checked Then
            Options.Istanza.MainSound = 4
        ElseIf Me.OptTris.Checked Then
            Options.Istanza.MainSound = 6
        Else
            Options.Istanza.MainSound = 0
        End If

        Options.Istanza.SoundIfMonster = Me.ChkMonsterDraw.Checked
        Options.Istanza.RepeatSound = Me.OptRpeatRiactivated.Checked
        Options.Istanza.BuzzPair = Me.ChkPair.Checked
        Options.Istanza.BuzzStraight = Me.ChkStraight.Checked
        Options.Istanza.BuzzFlush = Me.ChkFlush.Checked
        Options.Istanza.RepeatBuzz = Me.OptBuzzREactivated.Checked
        If Me.OptPanel0.Checked Then
            Options.Istanza.ShowPanel = 0
        ElseIf Me.OptPanel1.Checked Then
            Options.Istanza.ShowPanel = 1
        Else
            Options.Istanza.ShowPanel = 2
        End If
        Options.Istanza.Brackets = Me.ChkBrackets.Checked
        Options.Istanza.AddDraws = Me.chkAddDraws.Checked
        If Me.OptHoleCards1.Checked Then
            Options.Istanza.HandStrength = 1
        ElseIf Me.OptHoleCards2.Checked Then
            Options.Istanza.HandStrength = 2
        Else
            Options.Istanza.HandStrength = 0
        End If
        Options.Istanza.ColorDeck4 = Me.chkColorDeck.Checked
        Options.Istanza.ShowOdds = Me.ChkShowOdds.Checked

        ' Ho compiuto il check? false|true
        If Me.ChkShowOdds.Checked Then
            ' Il timer delle odds è attivo? false|True
            If Not MyServices.Forms.Poker.tmOdds.Enabled Then
                ' Ora non è attivo ma deve essere attivo
                MyServices.Forms.Poker.tmOdds.Start()
            End If
        Else
            ' Non ho compiuto il check
            MyServices.Forms.Poker.tmOdds.Stop()
        End If

        If Me.optIta.Checked Then
            Options.Istanza.Lang = "ITA"
        ElseIf Me.optFra.Checked Then
            Options.Istanza.Lang = "FRA"
        ElseIf Me.optEsp.Checked Then
            Options.Istanza.Lang = CStr(HW.Dizionario.Esp)
        ElseIf Me.optRus.Checked Then
            Options.Istanza.Lang = CStr(HW.Dizionario.Rus)
        Else
            Options.Istanza.Lang = "ENG"
        End If

        If Me.optLetters.Checked Then
            Options.Istanza.PosDisplay = 0
        Else
            Options.Istanza.PosDisplay = 1
        End If

        ' CInt needs numeric text in both controls. txtSuperBB is kept numeric by its TextChanged
        ' handler. CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
        Options.Istanza.SuperBuzzs = CInt(Me.cmbSuperBuzzs.Text)

        Options.Istanza.SuperBB = CInt(Me.txtSuperBB.Text)

        ' This is the reverse of the mapping in Load: AA gives 14 and KK gives 13.
        Select Case optAA.Checked
            Case True
                Options.Istanza.AlertCards = 14
            Case Else
                Options.Istanza.AlertCards = 13
        End Select

        ' Every field is assigned before Save, so a partial set is never written. Close then
        ' raises FormClosed.
        Options.Istanza.Save()

        Me.Close()

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        ' The rectangle covers the whole panel, so DrawBorder paints on the panel's outer edge.
        ' The other panel handlers are identical, except that Panel7 also draws a divider.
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
        ' The divider is drawn at a fixed y of 70 in panel coordinates. It does not move if the
        ' controls in Panel7 are relaid out.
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

        ' The language radios translate the UI as soon as one is checked, before anything is
        ' saved. Cancel re-applies the saved language to undo that preview.
        LookupTables.Traduci(Options.Istanza.Lang)
        Me.Close()
    End Sub

    Private Sub BtnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDefault.Click
        ' This resets the controls only, and nothing is stored until OK. The language and the
        ' stored options are left unchanged. Setting txtSuperBB.Text runs its numeric check.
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
        Me.txtSuperBB.Text = TextResources.GetString06()
        Me.optAA.Checked = True
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Dim LangDir As String

        ' Help files exist here only for ITA, FRA and ENG, so Spanish and Russian open the English
        ' file. The choice uses the saved language, not the radio checked now. For example, ITA
        ' opens StartupPath\Help\ITA\ITAPSHandWatcher.chm.
        If Options.Istanza.Lang = "ITA" Then
            LangDir = "ITA"
        ElseIf Options.Istanza.Lang = "FRA" Then
            LangDir = "FRA"
        Else
            LangDir = "ENG"
        End If

        Help.ShowHelp(Me, Windows.Forms.Application.StartupPath & "\Help\" & LangDir & "\" & LangDir & "PSHandWatcher.chm", Windows.Forms.HelpNavigator.Topic, HelpTopics.FrmOpzioni)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio being cleared and the one being checked. Translation
    ''' runs only on the one that became checked. Checking a radio in Load fires this too, so the
    ''' form is translated while it loads.
    ''' </summary>
    Private Sub optFra_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFra.CheckedChanged
        If Me.optFra.Checked Then
            LookupTables.Traduci("FRA")
        End If
    End Sub

    Private Sub optIta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIta.CheckedChanged
        If Me.optIta.Checked Then
            LookupTables.Traduci("ITA")
        End If
    End Sub

    Private Sub optEsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEsp.CheckedChanged
        If Me.optEsp.Checked Then
            LookupTables.Traduci(CStr(HW.Dizionario.Esp))
        End If
    End Sub

    Private Sub optRus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRus.CheckedChanged
        If Me.optRus.Checked Then
            LookupTables.Traduci(CStr(HW.Dizionario.Rus))
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on click lets a new value replace the old one instead of being inserted into
    ''' it.
    ''' </summary>
    Private Sub txtSuperBB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSuperBB.MouseClick
        Me.txtSuperBB.SelectAll()
    End Sub

    Private Sub txtSuperBB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSuperBB.TextChanged
        ' An empty box is not numeric, so clearing the box shows the message. Restoring the saved
        ' SuperBB re-fires TextChanged with numeric text, so the handler does not loop.
        If Not IsNumeric(Me.txtSuperBB.Text) Then
            MyServices.Forms.FrmMsg.pbx_Icona_.Image = System.Drawing.SystemIcons.Information.ToBitmap()
            MyServices.Forms.FrmMsg.lbl_MainMsg_.Text = Messages.GetText17()

            MyServices.Forms.FrmMsg.ShowDialog()

            Me.txtSuperBB.Text = Options.Istanza.SuperBB.ToString(Globalization.CultureInfo.CurrentCulture)

            Me.txtSuperBB.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Keep this in step with the same block in Load.
    ''' </summary>
    Private Sub cmbSuperBuzzs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSuperBuzzs.SelectedIndexChanged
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
        If Me.optEng.Checked Then
            LookupTables.Traduci("ENG")
        End If
    End Sub
End Class
End Namespace
