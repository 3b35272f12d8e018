Imports System.IO

''' <summary>
''' The header of a meteorological data file: grid size, number of layers and period. Read takes a
''' CALMET.DAT file ("CALMET") or a 3D.DAT file ("M3D") and reads no further than the header
''' records that hold these values.
''' </summary>
Public Class CInfoView
    Public NX As Integer
    Public NY As Integer
    Public NLayers As Integer
    Public StartDateTime As Date
    Public EndDateTime As Date

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Shows a message and returns False for a file that is not of the format given or whose header
    ''' ends early.
    ''' </summary>
    Public Function Read(ByVal FileName As String, ByVal Format As String) As Boolean
        Try
            If Format = "CALMET" Then
                ReadCalmet(FileName)
            Else
                Read3D(FileName)
            End If
            Return True
        Catch ex As Exception
            MsgBox("Unable to read the header of the met data file " & FileName & ": " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CALMET.DAT holds Fortran unformatted sequential records, each framed by its length in 4
    ''' bytes. Record 1 names the dataset, record 2 holds the number of comment records, and after
    ''' the comments comes the run control record: IBYR, IBMO, IBDY, IBHR, IBSEC, IEYR, IEMO, IEDY,
    ''' IEHR, IESEC (4-byte integers), AXTZ (8 characters), IRLG, IRTYPE, NX, NY, NZ, ...
    ''' </summary>
    Private Sub ReadCalmet(ByVal FileName As String)
        Dim Header() As Byte
        Dim i As Integer
        Using Reader As New BinaryReader(File.OpenRead(FileName))
            If Not Text.Encoding.ASCII.GetString(NextRecord(Reader)).StartsWith("CALMET.DAT") Then
                Throw New InvalidDataException("it is not a CALMET.DAT file")
            End If
            For i = 1 To BitConverter.ToInt32(NextRecord(Reader), 0)
                NextRecord(Reader)
            Next i
            Header = NextRecord(Reader)
        End Using
        StartDateTime = New Date(ToInt(Header, 0), ToInt(Header, 1), ToInt(Header, 2)).AddHours(ToInt(Header, 3)).AddSeconds(ToInt(Header, 4))
        EndDateTime = New Date(ToInt(Header, 5), ToInt(Header, 6), ToInt(Header, 7)).AddHours(ToInt(Header, 8)).AddSeconds(ToInt(Header, 9))
        ' AXTZ takes the place of two integers, so NX is the 15th integer slot.
        NX = ToInt(Header, 14)
        NY = ToInt(Header, 15)
        NLayers = ToInt(Header, 16)
    End Sub

    Private Function ToInt(ByVal Record() As Byte, ByVal Slot As Integer) As Integer
        Return BitConverter.ToInt32(Record, 4 * Slot)
    End Function

    Private Function NextRecord(ByVal Reader As BinaryReader) As Byte()
        Dim Length As Integer = Reader.ReadInt32()
        Dim Record() As Byte = Reader.ReadBytes(Length)
        If Record.Length <> Length OrElse Reader.ReadInt32() <> Length Then
            Throw New EndOfStreamException("the header ends early")
        End If
        Return Record
    End Function

    ''' <summary>
    ''' 3D.DAT is text. Line 1 names the dataset, line 2 holds the number of comment lines, and after
    ''' the comments come the output flags, the map line (MAPTXT ... NX, NY, NZ of the original
    ''' grid, to which cell indices refer), the physics options, then the period and extracted grid
    ''' in fixed columns (i4, 3i2, i5, 3i4): IBYRM, IBMOM, IBDYM, IBHRM, NHRSMM5, NXP, NYP, NZP.
    ''' Fields are one hour apart, so the last one is NHRSMM5 - 1 hours after the first.
    ''' </summary>
    Private Sub Read3D(ByVal FileName As String)
        Dim Lines() As String = File.ReadAllLines(FileName)
        Dim MapLine() As String
        Dim PeriodLine As String

        If Not Lines(0).StartsWith("3D.DAT") Then
            Throw New InvalidDataException("it is not a 3D.DAT file")
        End If
        Dim NComments As Integer = CInt(Lines(1))
        MapLine = Lines(NComments + 3).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        NX = CInt(MapLine(MapLine.Length - 3))
        NY = CInt(MapLine(MapLine.Length - 2))
        PeriodLine = Lines(NComments + 5).PadRight(27)
        StartDateTime = New Date(CInt(PeriodLine.Substring(0, 4)), CInt(PeriodLine.Substring(4, 2)), CInt(PeriodLine.Substring(6, 2))).AddHours(CInt(PeriodLine.Substring(8, 2)))
        EndDateTime = StartDateTime.AddHours(CInt(PeriodLine.Substring(10, 5)) - 1)
        NLayers = CInt(PeriodLine.Substring(23, 4))
    End Sub
End Class
