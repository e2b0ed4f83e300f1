Imports System.Globalization

''' <summary>
''' Tables and flags the panels share: the number of open panels, the deck, the odds by number of
''' outs, the table theme, the integrity check and the language of the texts set at run time.
''' </summary>
Friend Module LookupTables

    ''' <summary>Open panels.</summary>
    Friend Level As Integer
    ''' <summary>Most panels open at once.</summary>
    Friend MostOpenPanels As Integer
    ''' <summary>True while the odds file is loaded.</summary>
    Friend IsOddsLoaded As Boolean
    ''' <summary>True once the licence service has accepted this user.</summary>
    Friend IsReady As Boolean
    ''' <summary>True while a monster draw waits for its alert.</summary>
    Friend IsMonsterDrawPending As Boolean
    ''' <summary>True once the unsupported table size notice has been shown.</summary>
    Friend IsSizeNoticeShown As Boolean

    ''' <summary>Size of the executable when the program started.</summary>
    Friend ElapsedTicks As Long = ExecutableSize

    ''' <summary>Size of the executable now.</summary>
    Friend ReadOnly Property ExecutableSize As Long
        Get
            Return New IO.FileInfo(GetType(LookupTables).Assembly.Location).Length
        End Get
    End Property

    ''' <summary>The 52 cards: two-digit rank, 02 to 14, then the suit.</summary>
    Friend ReadOnly Deck As String() = (From rank In Enumerable.Range(2, 13) From suit In {"c", "k", "p", "t"} Select rank.ToString("00", CultureInfo.InvariantCulture) & suit).ToArray

    ''' <summary>Chance of hitting with 0 to 24 outs, in hundredths of a percent, two cards to come.</summary>
    Friend TwoCardOdds As Double() = (From outs In Enumerable.Range(0, 25) Select Math.Round(10000 * (1 - (47 - outs) * (46 - outs) / (47 * 46)))).ToArray
    ''' <summary>The same with one card to come.</summary>
    Friend OneCardOdds As Double() = (From outs In Enumerable.Range(0, 25) Select Math.Round(10000 * outs / 46)).ToArray

    ''' <summary>The client's table theme, which sets the size of the pot field.</summary>
    Friend TableTheme As String = String.Empty
    ''' <summary>The client's number format: which of the two marks is the decimal one.</summary>
    Friend DecimalMark As String = String.Empty
    ''' <summary>Where the pot field lies in a 792 x 546 table.</summary>
    Friend PotFieldLocation As New Point(362, 318)

    Friend Sub ShowIntegrityMessage(ByVal message As String)
        FrmTxtError.Error_List_Figure.Image = SystemIcons.Error.ToBitmap
        FrmTxtError.Error_List_Txt.Text = message
        FrmTxtError.ShowDialog()
    End Sub

    Friend Sub ReportTampering(ByVal detail As String)
        ShowIntegrityMessage(BigErr & ": " & Messages.GetText18() & detail)
    End Sub

    ''' <summary>
    ''' Switches the texts the program sets at run time to the language of a Lang setting value;
    ''' an unknown value gives English.
    ''' </summary>
    Friend Sub Traduci(ByVal lang As String)
        Select Case lang
            Case ItalianLanguage
                TextResources.SetCulture(New CultureInfo("it"))
            Case FrenchLanguage
                TextResources.SetCulture(New CultureInfo("fr"))
            Case HW.Dizionario.Esp
                TextResources.SetCulture(New CultureInfo("es"))
            Case HW.Dizionario.Rus
                TextResources.SetCulture(New CultureInfo("ru"))
            Case Else
                TextResources.SetCulture(CultureInfo.InvariantCulture)
        End Select
    End Sub
End Module
