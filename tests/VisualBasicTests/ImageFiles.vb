Imports System.IO

''' <summary>Reads the example images (.mim: binary PGM, 8 or 16 bits) to compute what a program must show.</summary>
Public Module ImageFiles
    ''' <summary>The pixels of a grey image, as Pixels(y, x).</summary>
    Public Function ReadMim(ByVal FileName As String) As Integer(,)
        ' Reads the four header tokens in order (magic word, width, height, maximum value); each
        ' token starts after any run of whitespace bytes and ends at the next whitespace byte.
        Dim Bytes As Byte() = File.ReadAllBytes(FileName)
        Dim Position As Integer = 0
        Dim Fields(3) As String
        For Field As Integer = 0 To 3
            Do While Char.IsWhiteSpace(ChrW(Bytes(Position)))
                Position += 1
            Loop
            Dim Start As Integer = Position
            Do Until Char.IsWhiteSpace(ChrW(Bytes(Position)))
                Position += 1
            Loop
            Fields(Field) = System.Text.Encoding.ASCII.GetString(Bytes, Start, Position - Start)
        Next
        ' Steps over the single whitespace byte that ends the header, so Position now points at
        ' the first pixel byte.
        Position += 1
        Dim Width As Integer = CInt(Fields(1)), Height As Integer = CInt(Fields(2))
        Dim Pixels(Height - 1, Width - 1) As Integer
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                ' A maximum value above 255 means two bytes per sample, high byte first: bytes 1
                ' and 2 give 1 * 256 + 2 = 258.
                If CInt(Fields(3)) > 255 Then
                    Pixels(Y, X) = CInt(Bytes(Position + 2 * (Y * Width + X))) * 256 + Bytes(Position + 2 * (Y * Width + X) + 1)
                Else
                    ' One byte per sample, stored row by row, so pixel (Y, X) is at Position + Y *
                    ' Width + X.
                    Pixels(Y, X) = Bytes(Position + Y * Width + X)
                End If
            Next
        Next
        Return Pixels
    End Function
End Module
