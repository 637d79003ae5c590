''' <summary>Texts for the codes of WMI's Win32_Processor class that the agents report.</summary>
Module modWMI

    ''' <summary>Win32_Processor.Architecture.</summary>
    Friend Function getProcessorArch(ByVal Code As Integer) As String
        ' Codes not listed here, such as 4, 7, 8, 10, 11 or anything above 12, fall to Case Else,
        ' which keeps the raw number in the text: code 4 gives "Unknown (4)".
        Select Case Code
            Case 0 : Return "x86"
            Case 1 : Return "MIPS"
            Case 2 : Return "Alpha"
            Case 3 : Return "PowerPC"
            Case 5 : Return "ARM"
            Case 6 : Return "Itanium"
            Case 9 : Return "x64"
            Case 12 : Return "ARM64"
            Case Else : Return "Unknown (" & Code & ")"
        End Select
    End Function

    ''' <summary>Win32_Processor.ProcessorType.</summary>
    Friend Function getProcessorType(ByVal Code As Integer) As String
        ' Unlike getProcessorArch, an unlisted code such as 2 returns a plain "Unknown" without
        ' the number.
        Select Case Code
            Case 1 : Return "Other"
            Case 3 : Return "Central Processor"
            Case 4 : Return "Math Processor"
            Case 5 : Return "DSP Processor"
            Case 6 : Return "Video Processor"
            Case Else : Return "Unknown"
        End Select
    End Function

End Module
