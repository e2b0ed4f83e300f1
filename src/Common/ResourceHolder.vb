''' <summary>
''' The words that describe hands on a panel, from the string resources in the language Traduci
''' chose.
''' </summary>
Friend Module ResourceHolder

    ''' <summary>Preflop pair; its rank follows.</summary>
    Friend Function PocketPairText() As String
        Return Messages.ResourceText("da")
    End Function

    ''' <summary>Two pair; the two ranks follow.</summary>
    Friend Function TwoPairText() As String
        Return Messages.ResourceText("db")
    End Function

    ''' <summary>Joins two ranks.</summary>
    Friend Function AndText() As String
        Return Messages.ResourceText("dc")
    End Function

    ''' <summary>Full house; the trips and pair ranks follow.</summary>
    Friend Function FullHouseText() As String
        Return Messages.ResourceText("dd")
    End Function

    ''' <summary>Outs to a full house or quads.</summary>
    Friend Function FullHouseOutsText() As String
        Return Messages.ResourceText("de")
    End Function

    ''' <summary>Two overcards; their ranks follow.</summary>
    Friend Function OvercardsText() As String
        Return Messages.ResourceText("dg")
    End Function

    ''' <summary>Overpair; its rank follows.</summary>
    Friend Function OverpairText() As String
        Return Messages.ResourceText("dh")
    End Function

    ''' <summary>Quads; the rank follows.</summary>
    Friend Function QuadsText() As String
        Return Messages.ResourceText("di")
    End Function

    ''' <summary>Outs to quads.</summary>
    Friend Function QuadsOutsText() As String
        Return Messages.ResourceText("dj")
    End Function

    ''' <summary>Flush: the suit count and the flush draw.</summary>
    Friend Function FlushDrawText() As String
        Return Messages.ResourceText("dk")
    End Function

    ''' <summary>One-way straight draw.</summary>
    Friend Function OneWayStraightDrawText() As String
        Return Messages.ResourceText("dl")
    End Function

    ''' <summary>Straight; its top rank follows.</summary>
    Friend Function StraightText() As String
        Return Messages.ResourceText("dm")
    End Function

    ''' <summary>Straight flush; its top rank follows.</summary>
    Friend Function StraightFlushText() As String
        Return Messages.ResourceText("dn")
    End Function

    ''' <summary>Outs to a straight.</summary>
    Friend Function StraightOutsText() As String
        Return Messages.ResourceText("dp")
    End Function

    ''' <summary>Trips on the board; the rank follows.</summary>
    Friend Function BoardTripsText() As String
        Return Messages.ResourceText("dq")
    End Function

    ''' <summary>Trips with one hole card; the rank follows.</summary>
    Friend Function TripsText() As String
        Return Messages.ResourceText("dr")
    End Function

    ''' <summary>Set: trips with a pocket pair; the rank follows.</summary>
    Friend Function SetText() As String
        Return Messages.ResourceText("ds")
    End Function

    ''' <summary>Outs to a set.</summary>
    Friend Function SetOutsText() As String
        Return Messages.ResourceText("dt")
    End Function

    ''' <summary>Preflop hand with no pair.</summary>
    Friend Function NoPairText() As String
        Return Messages.ResourceText("dv")
    End Function

    ''' <summary>High card; the rank follows.</summary>
    Friend Function HighCardText() As String
        Return Messages.ResourceText("cv")
    End Function

    ''' <summary>Flush; its top rank follows.</summary>
    Friend Function FlushText() As String
        Return Messages.ResourceText("cx")
    End Function

    ''' <summary>Outs to a flush.</summary>
    Friend Function FlushOutsText() As String
        Return Messages.ResourceText("cy")
    End Function

    ''' <summary>One pair; the rank follows.</summary>
    Friend Function OnePairText() As String
        Return Messages.ResourceText("cz")
    End Function

    ''' <summary>Text of the hand label before the first hand.</summary>
    Friend Function GetStatusText() As String
        Return Messages.ResourceText("Status")
    End Function

    ''' <summary>Text of the welcome button once it can be pressed.</summary>
    Friend ReadOnly Property WelcomeButtonText As String
        Get
            Return Messages.ResourceText("sADD_0")
        End Get
    End Property
End Module
