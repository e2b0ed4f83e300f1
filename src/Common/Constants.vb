''' <summary>
''' Values the forms use unqualified: program levels, file names, message prefixes and the language
''' codes of the Lang setting.
''' </summary>
Friend Module Constants

    ''' <summary>Highest number of tables watched while unlicensed.</summary>
    Friend Const A0 As Integer = 1
    ''' <summary>Level with no table open: the start of every check.</summary>
    Friend Const ExitSubSystem As Integer = 0
    ''' <summary>Level with the one table an unlicensed user may watch.</summary>
    Friend Const RaceEndSubSystem As Integer = 1
    ''' <summary>Highest level an unlicensed user never reaches: one panel per slot.</summary>
    Friend Const IsoletoSyncCode As Integer = 24

    ''' <summary>The client's log, under AppStateModule.LocalDataPath.</summary>
    Friend Const ClientLogFile As String = "\PokerClient\client.log"
    ''' <summary>The client's rotated log, under AppStateModule.LocalDataPath.</summary>
    Friend Const RotatedClientLogFile As String = "\PokerClient\client.log.1"
    ''' <summary>The odds file, under AppStateModule.LocalDataPath.</summary>
    Friend Const PathMyOdds As String = "\PokerClient\MyOdds.txt"
    ''' <summary>This program's own log, in AppStateModule.ApplicationDataPath.</summary>
    Friend Const PathLogFile As String = "PsHndWtchr.log"
    ''' <summary>The rolled-over log: a bare file name, as RenameFile needs.</summary>
    Friend Const ArcLogFile As String = "PsHndWtchr.old.log"

    Friend Const EnErr As String = "Error"
    Friend Const EnInfo As String = "Info:"
    Friend Const BigErr As String = "Fatal error"

    ''' <summary>The separator that ProductVersion loses to become a whole number.</summary>
    Friend Const VersionSeparator As String = "."
    Friend Const PathSeparator As String = "\"

    Friend Const ItalianLanguage As String = "ITA"
    Friend Const FrenchLanguage As String = "FRA"
    Friend Const EnglishLanguage As String = "ENG"

    ''' <summary>Window classes of the client's lobby and of its table windows.</summary>
    Friend Const ClientLobbyClass As String = "PokerClientLobby"
    Friend Const ClientTableClass As String = "PokerClientTable"
End Module

Namespace HW
    ''' <summary>Lang setting values of the languages named in Italian in the options dialog.</summary>
    Friend NotInheritable Class Dizionario
        Friend Const Esp As String = "ESP"
        Friend Const Rus As String = "RUS"

        Private Sub New()
        End Sub
    End Class
End Namespace

Friend NotInheritable Class HelpTopics
    ''' <summary>Topic of the options dialog in the help file.</summary>
    Friend Const FrmOpzioni As String = "Options.htm"

    Private Sub New()
    End Sub
End Class
