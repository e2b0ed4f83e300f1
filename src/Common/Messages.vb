''' <summary>
''' Message texts, from the string resources in the language Traduci chose.
''' </summary>
Friend Module Messages

    Friend Function ResourceText(ByVal key As String) As String
        Return TextResources.GetResourceManager().GetString(key, TextResources.GetCulture())
    End Function

    ''' <summary>A required file is missing; the file name follows.</summary>
    Friend Function GetText08() As String
        Return ResourceText("Text08")
    End Function

    ''' <summary>The client's log is missing.</summary>
    Friend Function GetText10() As String
        Return ResourceText("Text10")
    End Function

    ''' <summary>Every panel is in use.</summary>
    Friend Function GetText12() As String
        Return ResourceText("Text12")
    End Function

    ''' <summary>This program's log cannot be written.</summary>
    Friend Function GetText13() As String
        Return ResourceText("Text13")
    End Function

    ''' <summary>The big blinds box takes numbers only.</summary>
    Friend Function GetText17() As String
        Return ResourceText("Text17")
    End Function

    ''' <summary>More tables than the licence allows; the program closes.</summary>
    Friend Function GetText18() As String
        Return ResourceText("Text18")
    End Function

    ''' <summary>The table's width is not supported; the width follows.</summary>
    Friend Function GetText24() As String
        Return ResourceText("Text24")
    End Function

    ''' <summary>The licence service did not confirm the licence.</summary>
    Friend Function GetText27() As String
        Return ResourceText("Text27")
    End Function
End Module

Namespace My.Resources
    Friend Module StringResources
        ''' <summary>The number of super buzzs that switches the preflop alert off.</summary>
        Friend ReadOnly Property StrEnableSuperBuzzs As String
            Get
                Return Messages.ResourceText("StrEnableSuperBuzzs")
            End Get
        End Property
    End Module
End Namespace
