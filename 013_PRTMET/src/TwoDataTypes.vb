' Declares format enumerations, plus structures recording per layer index whether LF and PF output
' are on, and in which format, for wind and temperature.
Option Explicit On

Public Enum TFormatLF
    ''' <summary>
    ''' Undef is -1, apart from the zero-based formats; an uninitialised field holds 0, which means
    ''' Exp, not Undef.
    ''' </summary>
    Undef = -1
    [Exp] = 0
    [Dec] = 1
End Enum

Public Enum TFormatPF
    Undef = -1
    [VEC] = 0
    [SpeedDirGRD] = 1
    [UVComponents] = 2
End Enum

Public Structure LayerType
    Public LayerIndex As Integer
    Public HorizontalWind As TOutputOption
    Public VerticalWind As TOutputOption
    Public Temperature As TOutputOption
End Structure


Public Structure TOutputOption
    Public LF As Boolean
    Public FormatLF As TFormatLF
    Public PF As Boolean
    Public FormatPF As TFormatPF
End Structure

' End of file: TwoDataTypes.vb
