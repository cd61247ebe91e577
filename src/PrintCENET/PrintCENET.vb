' Declares the integer-backed enums and the PrintInfo structure that describe printer ports, fill
' style, measurement units, text alignment and page settings.
Namespace PrintCENET

    ''' <summary>
    ''' Each member has a fixed integer value, so renumbering changes what any stored or passed
    ''' number means. ASCII_NONE is -1, and COM9 to COM12 take 11 to 14, after ASCII_FILE and
    ''' ASCII_NET, rather than following COM8.
    ''' </summary>
    Public Enum ASCII_PORT As Integer
        ASCII_NONE = -1
        ASCII_IR = 0
        ASCII_COM1 = 1
        ASCII_COM2 = 2
        ASCII_COM3 = 3
        ASCII_COM4 = 4
        ASCII_COM5 = 5
        ASCII_COM6 = 6
        ASCII_COM7 = 7
        ASCII_COM8 = 8
        ASCII_FILE = 9
        ASCII_NET = 10
        ASCII_COM9 = 11
        ASCII_COM10 = 12
        ASCII_COM11 = 13
        ASCII_COM12 = 14
        ASCII_BTBROAD = 15
        ASCII_BTMSOFT = 16
        ASCII_LPT1 = 17
        ASCII_USB = 18
    End Enum

    Public Enum FillStyle As Integer
        Transparent = 0
        Opaque = 1
    End Enum

    Public Enum MeasureUnit As Integer
        kPixels = 0
        kInches = 1
        kMillimeters = 2
        kCentimeters = 3
        kPoints = 4
    End Enum

    ''' <summary>
    ''' Sizes and margins are bare Integers with no unit attached, and the structure checks no range
    ''' or order, such as start_page against end_page.
    ''' </summary>
    Public Structure PrintInfo
        Public printer As Integer
        Public port As Integer
        Public paper As Integer
        Public paper_width As Integer
        Public paper_height As Integer
        Public color_mode As Integer
        Public portrait As Boolean
        Public draft_mode As Boolean
        Public left_margin As Integer
        Public top_margin As Integer
        Public right_margin As Integer
        Public bottom_margin As Integer
        Public start_page As Integer
        Public end_page As Integer
    End Structure

    Public Enum TextHorAlign As Integer
        hLeft = 0
        hRight = 1
        hCenter = 2
    End Enum

    Public Enum TextVertAlign As Integer
        vTop = 0
        vBottom = 1
        vCenter = 2
    End Enum

End Namespace
