' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to be
' had here: the font helpers that the form calls as VB6.FontChange...
Imports System.Drawing

Public Module Support

    Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
        Return FontChangeStyle(CurrentFont, FontStyle.Bold, Bold)
    End Function

    Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
        Return FontChangeStyle(CurrentFont, FontStyle.Italic, Italic)
    End Function

    Public Function FontChangeUnderline(ByVal CurrentFont As Font, ByVal Underline As Boolean) As Font
        Return FontChangeStyle(CurrentFont, FontStyle.Underline, Underline)
    End Function

    Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
        Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
    End Function

    Private Function FontChangeStyle(ByVal CurrentFont As Font, ByVal Style As FontStyle, ByVal Ligado As Boolean) As Font
        If Ligado Then Return New Font(CurrentFont, CurrentFont.Style Or Style)
        Return New Font(CurrentFont, CurrentFont.Style And Not Style)
    End Function

End Module
