' Holds program-wide shared state and constants: the XML document for configuration and language
' data, version strings, interface colors, language display names, and a comparer that orders
' dates newest first.
Imports System.Collections.Generic

Module Declarer

#Region "Declarations"
    ' Xml Object (holds configuration and language files)
    Public xd As New Xml.XmlDocument
    Public xeL As Xml.XmlElement

    ' Configuration file
    Public dataFile As String = String.Empty
    Public Const EFN = "Date Time Counter"
    Public Const MAIN_VER = "9.0"
    Public Const BUILD_VER = "056"

    ''' <summary>
    ''' Built once when the module initializes, from the current year, so the range ends at the year
    ''' the program started.
    ''' </summary>
    Public copyright As String = "2004-" & Now.Year.ToString

    ' StartupPath
    Public startPath As String = String.Empty

    'Usercontrols
    Public currentLabel As String = String.Empty
    Public clickedEvent As String = String.Empty

    'Colors
    Public lightGray As Color = Color.FromArgb(103, 103, 103)
    Public darkGray As Color = Color.FromArgb(77, 77, 77)

    'Languages
    Public Const EN = "English"
    Public Const DE = "Deutsch"
    Public Const ES = "Español"
    Public Const FR = "Français"
    Public Const NL = "Nederlands"
    Public Const PT_BR = "Português (Brasil)"
    Public Const SL = "Slovenščina"
    Public Const TR = "Türkçe"
    Public Const RU = "Русский"
    Public Const SC = "简体中文"
    Public Const TC = "繁體中文"
    Public Const PL = "Polski"

    Public Const BS = 9
    Public Const LH = 29
    Public Const EW = 267
    Public Const ETS = 29

    Public Class DescComparer
        Inherits Comparer(Of Date)

        ''' <summary>
        ''' Swaps the arguments to the default date comparer to give descending order; sorting 1 Jan
        ''' and 5 Jan puts 5 Jan first.
        ''' </summary>
        Public Overrides Function Compare(ByVal x As Date, ByVal y As Date) As Integer
            Return [Default].Compare(y, x)
        End Function
    End Class
#End Region

End Module
