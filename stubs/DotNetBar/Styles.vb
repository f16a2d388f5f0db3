' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' the enums the designers and code name, and the style objects that take the designers' style
' settings (kept, not drawn).
Imports System.Text.RegularExpressions

Namespace DevComponents.DotNetBar

    Public Enum eStyle
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
        Windows7Blue
        VisualStudio2010Blue
        Metro
    End Enum

    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
        VS2005
        Office2007
        Office2010
        Windows7
        Metro
        StyleManagerControls
        StyleManagerControlled
    End Enum

    Public Enum eButtonColor
        Blue
        BlueWithBackground
        Orange
        OrangeWithBackground
        Flat
    End Enum

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eCornerType
        [Default]
        Square
        Rounded
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eTooltipColor
        [Default]
        System
        Yellow
        Lime
    End Enum

    Public Enum eWatermarkBehavior
        HideOnFocus
        HideNonEmpty
        HideNonWhiteSpace
    End Enum

    Public Enum ePropertySort
        NoSort
        Alphabetical
        Categorized
        CategorizedAlphabetical
    End Enum

    Public Enum ePropertyGridHelpType
        Hide
        Panel
    End Enum

    Public Enum eTaskDialogIcon
        None
        Information
        Warning
        [Stop]
        Help
    End Enum

    <Flags>
    Public Enum eTaskDialogButton
        None = 0
        OK = 1
        Yes = 2
        No = 4
        Cancel = 8
    End Enum

    Public Enum eTaskDialogResult
        None
        OK
        Yes
        No
        Cancel
    End Enum

    ''' <summary>Border and background settings of a control (Border, BackgroundStyle, GroupPanel.Style).</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property TextColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>A colour given either directly or as a part of the colour scheme.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>PanelEx.Style.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
    End Class

    ''' <summary>Turns the library's text markup into plain text: &lt;br/&gt; becomes a line break, other tags go.</summary>
    Friend Module Markup
        ''' <summary>
        ''' Only line breaks survive. Formatting tags such as bold or font colour are dropped,
        ''' whereas the library draws its markup.
        ''' </summary>
        Function ToPlainText(text As String) As String
            If String.IsNullOrEmpty(text) Then Return ""
            Dim s As String = Regex.Replace(text, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            Return Regex.Replace(s, "</?[A-Za-z][^>]*>", "")
        End Function
    End Module

End Namespace
