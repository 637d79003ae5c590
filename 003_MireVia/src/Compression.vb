Option Explicit On

Module Compression
    Private Structure Pattern
        Dim Text As String          'What text pattern
        Dim TimesRepeated As Integer        'THe number of times the pattern repeats it self
        Dim Position As Long                'At what position does the pattern start
    End Structure

    ''' <summary>
    ''' Output is the pattern count, one header entry per pattern, then the literal text with
    ''' repeats removed. For example, "xaaaaaaaay" becomes "1 6 8 1 axy": one pattern, entry length
    ''' 6, "a" repeated 8 times, inserted at position 1 of "xy".
    ''' </summary>
    Public Function Compress(ByVal Text As String, Optional ByVal MaxPatternLen As Byte = 5) As String
        'Compresses a Text to minimum possible by using pattern compression
        'for the pattern recognition it uses the MaxPatternLen. The longer this value is
        'the slower the compression gets, but better compression can be achived.
        '2-3-4 is an ideal value. Dont recommend anything above 10.
        Dim RepeatPattern As String
        Dim CompressedString As String
        Dim Temp As String
        Dim Count As Integer
        Dim PatternAtPos As Integer
        Dim DecompressedLen As Long
        Dim SizeOfBuff As Byte
        Dim Patterns(0 To 1) As Pattern
        Dim PatternsCount As Integer

        If MaxPatternLen > Len(Text) Then MaxPatternLen = Len(Text)  'make sure the max pattern length is less or equal in length to the Text

        ' Str adds a leading sign space, so a 10-character text gives 4 + 3 = 7.
        SizeOfBuff = 4 + Len(Str(Len(Text)))

        'the minimum length for one pattern section to be compressed with this function is SizeOfBuff+1
        'If there is a pattern section shorter than this, dont bother compressing it since in that way we save space

        If SizeOfBuff > MaxPatternLen Then SizeOfBuff = MaxPatternLen

        'The Size Of The Buffer Used For DeCompression

        While Text <> ""
            For Count = 1 To MaxPatternLen
                ' The For bound was fixed when the loop started, so this only takes effect on the
                ' next pass.
                If MaxPatternLen > Len(Text) Then MaxPatternLen = Len(Text)  'make sure the max pattern length is less or equal in length to the Text

                RepeatPattern = Left$(Text, Count)

                ' Shorter patterns are tried first, so a run of one character is always taken with
                ' Count 1.
                If Left$(Text, Count * 2) = RepeatPattern & RepeatPattern Then 'If there are 2 pattern to start with
                    ' Then We Found A Repeat

                    'Find The Number Of Repeats
                    DecompressedLen = Count

                    ' DecompressedLen grows in whole steps of Count, so the division for
                    ' TimesRepeated is exact.
                    While Right$(Left$(Text, DecompressedLen + Count), Count) = RepeatPattern
                        If DecompressedLen = Len(Text) Then Exit While
                        DecompressedLen = DecompressedLen + Count
                    End While

                    ' Only runs longer than 6 characters become patterns. Shorter runs are copied
                    ' whole so they are not scanned again.
                    If DecompressedLen > SizeOfBuff And DecompressedLen > 6 Then

                        ReDim Preserve Patterns(0 To UBound(Patterns) + 1)
                        Patterns(UBound(Patterns)).Text = RepeatPattern
                        Patterns(UBound(Patterns)).TimesRepeated = DecompressedLen / Count
                        ' Position is the offset in the literal text only, excluding all patterns.
                        Patterns(UBound(Patterns)).Position = Len(CompressedString)

                        Text = Right$(Text, Len(Text) - DecompressedLen)
                        GoTo NextLoop
                    Else
                        CompressedString = CompressedString & Left$(Text, DecompressedLen)
                        Text = Right$(Text, Len(Text) - DecompressedLen)
                        GoTo NextLoop
                    End If
                End If
            Next Count

            CompressedString = CompressedString & Left$(Text, 1)
            Text = Right$(Text, Len(Text) - 1)
NextLoop:
        End While

        ' Index 1 is never filled, and Nothing compares equal to "", so it is skipped. Prepending
        ' puts the last-found pattern first in the header.
        For PatternAtPos = 1 To UBound(Patterns)
            'dont bother counting the empty patterns
            If Patterns(PatternAtPos).Text <> "" Then
                CompressedString = Patterns(PatternAtPos).Text & CompressedString
                CompressedString = Patterns(PatternAtPos).Position & " " & CompressedString
                CompressedString = Patterns(PatternAtPos).TimesRepeated & " " & CompressedString
                ' The three extra characters are the spaces before the count, after the count and
                ' after the position.
                CompressedString = Len(Patterns(PatternAtPos).Text & Patterns(PatternAtPos).TimesRepeated & Patterns(PatternAtPos).Position) + 3 & " " & CompressedString
                PatternsCount = PatternsCount + 1

                'the number 3 is the amount of characters used by the type of preface the patterns have
                'it is 3 and not 2 because there could be situations such as "122  Some Text"
                'for the decompression process we should know where exactly the first space sign ends
                'this is crusial for some situations
            End If
        Next PatternAtPos

        'add the Count of patterns to the beggining of the compressed text
        'for the decompression process
        'That efects the pattern positioning in a bad way
        'but that is being calculated in the decompress function based on the count of patterns
        CompressedString = PatternsCount & " " & CompressedString

        Return CompressedString
    End Function

    Public Function Decompress(ByVal Text As String) As String
        Dim Patterns() As Pattern
        Dim Count As Integer
        Dim Tmp As String
        Dim Counter As Integer
        Dim PatternAtPos As Integer
        Dim pat As String

        ' A count of 0 means there is no header, so dropping "0 " leaves the text.
        If CInt(Microsoft.VisualBasic.Left(Text, InStr(Text, " ") - 1)) = 0 Then    'If There Are No Patterns
            Decompress = Right(Text, (Len(Text)) - 2)
        Else

            'The number of patterns that are used and their positions in the text are decompressed.
            ReDim Patterns(0 To Microsoft.VisualBasic.Left(Text, InStr(Text, " ") - 1))
            Text = Right(Text, Len(Text) - InStr(Text, " "))

            For Count = 1 To UBound(Patterns)
                Tmp = Left$(Text, InStr(Text, " ") - 1)
                Text = Right$(Text, Len(Text) - Len(Tmp))

                ' The entry starts at the space after its length, e.g. " 8 1 a".
                Tmp = Microsoft.VisualBasic.Left(Text, CInt(Tmp))
                Text = Right$(Text, Len(Text) - Len(Tmp))

                Tmp = Right$(Tmp, Len(Tmp) - 1)

                Patterns(Count).TimesRepeated = Microsoft.VisualBasic.Left(Tmp, InStr(Tmp, " ") - 1)
                Tmp = Right$(Tmp, Len(Tmp) - InStr(Tmp, " "))

                Patterns(Count).Position = CLng(Microsoft.VisualBasic.Left(Tmp, InStr(Tmp, " ")))
                Tmp = Right$(Tmp, Len(Tmp) - InStr(Tmp, " "))
                Patterns(Count).Text = Tmp
                Tmp = ""
            Next Count

            ' The header lists the rightmost pattern first, so each insertion lands at or left of
            ' the ones already made, and the literal-text positions stay valid.
            For Count = 1 To UBound(Patterns)
                Tmp = ""
                For Counter = 1 To Patterns(Count).TimesRepeated
                    Tmp = Tmp & Patterns(Count).Text
                Next Counter

                ' Inserting eight "a" at position 1 of "xy" gives "xaaaaaaaay".
                Text = Microsoft.VisualBasic.Left(Text, Patterns(Count).Position) _
                & Tmp & Microsoft.VisualBasic.Right(Text, Len(Text) - Patterns(Count).Position)
            Next Count

            Decompress = Text
        End If
    End Function


End Module
