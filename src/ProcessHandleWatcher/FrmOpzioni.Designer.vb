Namespace ProcessHandleWatcher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpzioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpzioni))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnDefault = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Vista = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.optRus = New System.Windows.Forms.RadioButton()
        Me.optEsp = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optIta = New System.Windows.Forms.RadioButton()
        Me.optFra = New System.Windows.Forms.RadioButton()
        Me.optEng = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.OptHoleCards2 = New System.Windows.Forms.RadioButton()
        Me.OptHoleCards1 = New System.Windows.Forms.RadioButton()
        Me.OptHoleCards0 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chkAddDraws = New System.Windows.Forms.CheckBox()
        Me.ChkBrackets = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.OptPanel0 = New System.Windows.Forms.RadioButton()
        Me.OptPanel2 = New System.Windows.Forms.RadioButton()
        Me.OptPanel1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Suoni = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.OptRpeatRiactivated = New System.Windows.Forms.RadioButton()
        Me.OptRepeatImproved = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkFlush = New System.Windows.Forms.CheckBox()
        Me.ChkStraight = New System.Windows.Forms.CheckBox()
        Me.ChkPair = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ChkMonsterDraw = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.OptBuzzChanged = New System.Windows.Forms.RadioButton()
        Me.OptBuzzREactivated = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OptTris = New System.Windows.Forms.RadioButton()
        Me.OptDoppia = New System.Windows.Forms.RadioButton()
        Me.OptTopPair = New System.Windows.Forms.RadioButton()
        Me.OptNoSounds = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PreflopAlert = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.optKK = New System.Windows.Forms.RadioButton()
        Me.optAA = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSuperBB = New System.Windows.Forms.TextBox()
        Me.lblPreflopBuzzs = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbSuperBuzzs = New System.Windows.Forms.ComboBox()
        Me.Other = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ChkShowOdds = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.chkColorDeck = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.OptNumbers = New System.Windows.Forms.RadioButton()
        Me.optLetters = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.Vista.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Suoni.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PreflopAlert.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Other.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'BtnDefault
        '
        Me.BtnDefault.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.BtnDefault, "BtnDefault")
        Me.BtnDefault.Name = "BtnDefault"
        Me.BtnDefault.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Vista)
        Me.TabControl1.Controls.Add(Me.Suoni)
        Me.TabControl1.Controls.Add(Me.PreflopAlert)
        Me.TabControl1.Controls.Add(Me.Other)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Vista
        '
        Me.Vista.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Vista.Controls.Add(Me.Panel7)
        Me.Vista.Controls.Add(Me.Panel9)
        Me.Vista.Controls.Add(Me.Panel8)
        Me.Vista.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.Vista, "Vista")
        Me.Vista.Name = "Vista"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.Controls.Add(Me.optRus)
        Me.Panel7.Controls.Add(Me.optEsp)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.optIta)
        Me.Panel7.Controls.Add(Me.optFra)
        Me.Panel7.Controls.Add(Me.optEng)
        Me.Panel7.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'optRus
        '
        resources.ApplyResources(Me.optRus, "optRus")
        Me.optRus.Name = "optRus"
        Me.optRus.TabStop = True
        Me.optRus.UseVisualStyleBackColor = True
        '
        'optEsp
        '
        resources.ApplyResources(Me.optEsp, "optEsp")
        Me.optEsp.Name = "optEsp"
        Me.optEsp.TabStop = True
        Me.optEsp.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Name = "Label7"
        '
        'optIta
        '
        resources.ApplyResources(Me.optIta, "optIta")
        Me.optIta.Name = "optIta"
        Me.optIta.TabStop = True
        Me.optIta.UseVisualStyleBackColor = True
        '
        'optFra
        '
        resources.ApplyResources(Me.optFra, "optFra")
        Me.optFra.Name = "optFra"
        Me.optFra.TabStop = True
        Me.optFra.UseVisualStyleBackColor = True
        '
        'optEng
        '
        resources.ApplyResources(Me.optEng, "optEng")
        Me.optEng.Name = "optEng"
        Me.optEng.TabStop = True
        Me.optEng.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel9.Controls.Add(Me.OptHoleCards2)
        Me.Panel9.Controls.Add(Me.OptHoleCards1)
        Me.Panel9.Controls.Add(Me.OptHoleCards0)
        Me.Panel9.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'OptHoleCards2
        '
        resources.ApplyResources(Me.OptHoleCards2, "OptHoleCards2")
        Me.OptHoleCards2.Name = "OptHoleCards2"
        Me.OptHoleCards2.TabStop = True
        Me.OptHoleCards2.UseVisualStyleBackColor = True
        '
        'OptHoleCards1
        '
        resources.ApplyResources(Me.OptHoleCards1, "OptHoleCards1")
        Me.OptHoleCards1.Name = "OptHoleCards1"
        Me.OptHoleCards1.TabStop = True
        Me.OptHoleCards1.UseVisualStyleBackColor = True
        '
        'OptHoleCards0
        '
        resources.ApplyResources(Me.OptHoleCards0, "OptHoleCards0")
        Me.OptHoleCards0.Name = "OptHoleCards0"
        Me.OptHoleCards0.TabStop = True
        Me.OptHoleCards0.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.Controls.Add(Me.chkAddDraws)
        Me.Panel8.Controls.Add(Me.ChkBrackets)
        Me.Panel8.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'chkAddDraws
        '
        resources.ApplyResources(Me.chkAddDraws, "chkAddDraws")
        Me.chkAddDraws.Name = "chkAddDraws"
        Me.chkAddDraws.UseVisualStyleBackColor = True
        '
        'ChkBrackets
        '
        resources.ApplyResources(Me.ChkBrackets, "ChkBrackets")
        Me.ChkBrackets.Name = "ChkBrackets"
        Me.ChkBrackets.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Controls.Add(Me.OptPanel0)
        Me.Panel6.Controls.Add(Me.OptPanel2)
        Me.Panel6.Controls.Add(Me.OptPanel1)
        Me.Panel6.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'OptPanel0
        '
        resources.ApplyResources(Me.OptPanel0, "OptPanel0")
        Me.OptPanel0.Name = "OptPanel0"
        Me.OptPanel0.TabStop = True
        Me.OptPanel0.UseVisualStyleBackColor = True
        '
        'OptPanel2
        '
        resources.ApplyResources(Me.OptPanel2, "OptPanel2")
        Me.OptPanel2.Name = "OptPanel2"
        Me.OptPanel2.TabStop = True
        Me.OptPanel2.UseVisualStyleBackColor = True
        '
        'OptPanel1
        '
        resources.ApplyResources(Me.OptPanel1, "OptPanel1")
        Me.OptPanel1.Name = "OptPanel1"
        Me.OptPanel1.TabStop = True
        Me.OptPanel1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Suoni
        '
        Me.Suoni.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Suoni.Controls.Add(Me.Label13)
        Me.Suoni.Controls.Add(Me.Panel4)
        Me.Suoni.Controls.Add(Me.Panel2)
        Me.Suoni.Controls.Add(Me.Panel3)
        Me.Suoni.Controls.Add(Me.Panel5)
        Me.Suoni.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.Suoni, "Suoni")
        Me.Suoni.Name = "Suoni"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Name = "Label13"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.OptRpeatRiactivated)
        Me.Panel4.Controls.Add(Me.OptRepeatImproved)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'OptRpeatRiactivated
        '
        resources.ApplyResources(Me.OptRpeatRiactivated, "OptRpeatRiactivated")
        Me.OptRpeatRiactivated.Name = "OptRpeatRiactivated"
        Me.OptRpeatRiactivated.TabStop = True
        Me.OptRpeatRiactivated.UseVisualStyleBackColor = True
        '
        'OptRepeatImproved
        '
        resources.ApplyResources(Me.OptRepeatImproved, "OptRepeatImproved")
        Me.OptRepeatImproved.Name = "OptRepeatImproved"
        Me.OptRepeatImproved.TabStop = True
        Me.OptRepeatImproved.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.ChkFlush)
        Me.Panel2.Controls.Add(Me.ChkStraight)
        Me.Panel2.Controls.Add(Me.ChkPair)
        Me.Panel2.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ChkFlush
        '
        resources.ApplyResources(Me.ChkFlush, "ChkFlush")
        Me.ChkFlush.Name = "ChkFlush"
        Me.ChkFlush.UseVisualStyleBackColor = True
        '
        'ChkStraight
        '
        resources.ApplyResources(Me.ChkStraight, "ChkStraight")
        Me.ChkStraight.Name = "ChkStraight"
        Me.ChkStraight.UseVisualStyleBackColor = True
        '
        'ChkPair
        '
        resources.ApplyResources(Me.ChkPair, "ChkPair")
        Me.ChkPair.Name = "ChkPair"
        Me.ChkPair.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.Add(Me.ChkMonsterDraw)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'ChkMonsterDraw
        '
        resources.ApplyResources(Me.ChkMonsterDraw, "ChkMonsterDraw")
        Me.ChkMonsterDraw.Name = "ChkMonsterDraw"
        Me.ChkMonsterDraw.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.Controls.Add(Me.OptBuzzChanged)
        Me.Panel5.Controls.Add(Me.OptBuzzREactivated)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'OptBuzzChanged
        '
        resources.ApplyResources(Me.OptBuzzChanged, "OptBuzzChanged")
        Me.OptBuzzChanged.Name = "OptBuzzChanged"
        Me.OptBuzzChanged.TabStop = True
        Me.OptBuzzChanged.UseVisualStyleBackColor = True
        '
        'OptBuzzREactivated
        '
        resources.ApplyResources(Me.OptBuzzREactivated, "OptBuzzREactivated")
        Me.OptBuzzREactivated.Name = "OptBuzzREactivated"
        Me.OptBuzzREactivated.TabStop = True
        Me.OptBuzzREactivated.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.OptTris)
        Me.Panel1.Controls.Add(Me.OptDoppia)
        Me.Panel1.Controls.Add(Me.OptTopPair)
        Me.Panel1.Controls.Add(Me.OptNoSounds)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'OptTris
        '
        resources.ApplyResources(Me.OptTris, "OptTris")
        Me.OptTris.Name = "OptTris"
        Me.OptTris.TabStop = True
        Me.OptTris.UseVisualStyleBackColor = True
        '
        'OptDoppia
        '
        resources.ApplyResources(Me.OptDoppia, "OptDoppia")
        Me.OptDoppia.Name = "OptDoppia"
        Me.OptDoppia.TabStop = True
        Me.OptDoppia.UseVisualStyleBackColor = True
        '
        'OptTopPair
        '
        resources.ApplyResources(Me.OptTopPair, "OptTopPair")
        Me.OptTopPair.Name = "OptTopPair"
        Me.OptTopPair.TabStop = True
        Me.OptTopPair.UseVisualStyleBackColor = True
        '
        'OptNoSounds
        '
        resources.ApplyResources(Me.OptNoSounds, "OptNoSounds")
        Me.OptNoSounds.Name = "OptNoSounds"
        Me.OptNoSounds.TabStop = True
        Me.OptNoSounds.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'PreflopAlert
        '
        Me.PreflopAlert.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.PreflopAlert.Controls.Add(Me.Panel11)
        resources.ApplyResources(Me.PreflopAlert, "PreflopAlert")
        Me.PreflopAlert.Name = "PreflopAlert"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel11.Controls.Add(Me.optKK)
        Me.Panel11.Controls.Add(Me.optAA)
        Me.Panel11.Controls.Add(Me.Label14)
        Me.Panel11.Controls.Add(Me.txtSuperBB)
        Me.Panel11.Controls.Add(Me.lblPreflopBuzzs)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Controls.Add(Me.cmbSuperBuzzs)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'optKK
        '
        resources.ApplyResources(Me.optKK, "optKK")
        Me.optKK.Name = "optKK"
        Me.optKK.TabStop = True
        Me.optKK.UseVisualStyleBackColor = True
        '
        'optAA
        '
        resources.ApplyResources(Me.optAA, "optAA")
        Me.optAA.Name = "optAA"
        Me.optAA.TabStop = True
        Me.optAA.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'txtSuperBB
        '
        resources.ApplyResources(Me.txtSuperBB, "txtSuperBB")
        Me.txtSuperBB.Name = "txtSuperBB"
        '
        'lblPreflopBuzzs
        '
        resources.ApplyResources(Me.lblPreflopBuzzs, "lblPreflopBuzzs")
        Me.lblPreflopBuzzs.Name = "lblPreflopBuzzs"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'cmbSuperBuzzs
        '
        Me.cmbSuperBuzzs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSuperBuzzs.FormattingEnabled = True
        Me.cmbSuperBuzzs.Items.AddRange(New Object() {resources.GetString("cmbSuperBuzzs.Items"), resources.GetString("cmbSuperBuzzs.Items1"), resources.GetString("cmbSuperBuzzs.Items2"), resources.GetString("cmbSuperBuzzs.Items3"), resources.GetString("cmbSuperBuzzs.Items4"), resources.GetString("cmbSuperBuzzs.Items5")})
        resources.ApplyResources(Me.cmbSuperBuzzs, "cmbSuperBuzzs")
        Me.cmbSuperBuzzs.Name = "cmbSuperBuzzs"
        '
        'Other
        '
        Me.Other.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Other.Controls.Add(Me.Panel13)
        Me.Other.Controls.Add(Me.Panel12)
        Me.Other.Controls.Add(Me.Panel10)
        resources.ApplyResources(Me.Other, "Other")
        Me.Other.Name = "Other"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.ChkShowOdds)
        Me.Panel13.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label16.Name = "Label16"
        '
        'ChkShowOdds
        '
        resources.ApplyResources(Me.ChkShowOdds, "ChkShowOdds")
        Me.ChkShowOdds.Name = "ChkShowOdds"
        Me.ChkShowOdds.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel12.Controls.Add(Me.chkColorDeck)
        Me.Panel12.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'chkColorDeck
        '
        resources.ApplyResources(Me.chkColorDeck, "chkColorDeck")
        Me.chkColorDeck.Name = "chkColorDeck"
        Me.chkColorDeck.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel10.Controls.Add(Me.OptNumbers)
        Me.Panel10.Controls.Add(Me.optLetters)
        Me.Panel10.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'OptNumbers
        '
        resources.ApplyResources(Me.OptNumbers, "OptNumbers")
        Me.OptNumbers.Name = "OptNumbers"
        Me.OptNumbers.TabStop = True
        Me.OptNumbers.UseVisualStyleBackColor = True
        '
        'optLetters
        '
        resources.ApplyResources(Me.optLetters, "optLetters")
        Me.optLetters.Name = "optLetters"
        Me.optLetters.TabStop = True
        Me.optLetters.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'BtnHelp
        '
        Me.BtnHelp.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.BtnHelp, "BtnHelp")
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.UseVisualStyleBackColor = False
        '
        'FrmOpzioni
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtnDefault)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpzioni"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.Vista.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Suoni.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PreflopAlert.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Other.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnDefault As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Suoni As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents OptRpeatRiactivated As System.Windows.Forms.RadioButton
    Friend WithEvents OptRepeatImproved As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ChkFlush As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStraight As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPair As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents OptBuzzChanged As System.Windows.Forms.RadioButton
    Friend WithEvents OptBuzzREactivated As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptTris As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ChkMonsterDraw As System.Windows.Forms.CheckBox
    Friend WithEvents OptDoppia As System.Windows.Forms.RadioButton
    Friend WithEvents OptTopPair As System.Windows.Forms.RadioButton
    Friend WithEvents OptNoSounds As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Vista As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents OptPanel0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptPanel2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptPanel1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ChkBrackets As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents OptHoleCards2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptHoleCards1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptHoleCards0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents optIta As System.Windows.Forms.RadioButton
    Friend WithEvents optFra As System.Windows.Forms.RadioButton
    Friend WithEvents optEng As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optRus As System.Windows.Forms.RadioButton
    Friend WithEvents optEsp As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Other As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents OptNumbers As System.Windows.Forms.RadioButton
    Friend WithEvents optLetters As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PreflopAlert As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtSuperBB As System.Windows.Forms.TextBox
    Friend WithEvents lblPreflopBuzzs As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbSuperBuzzs As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents optKK As System.Windows.Forms.RadioButton
    Friend WithEvents optAA As System.Windows.Forms.RadioButton
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents chkColorDeck As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ChkShowOdds As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkAddDraws As System.Windows.Forms.CheckBox
End Class
End Namespace
