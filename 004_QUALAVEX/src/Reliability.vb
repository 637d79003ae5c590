''' <summary>
''' Five named integer scales with no behaviour; each starts at zero, so an unset field of any of
''' these types holds its first member.
''' </summary>
Public Enum Squawk
    Never = 0
    Sometimes = 1
    Always = 2
End Enum
Public Enum Reliability
    NormalReliability = 0
    HighReliability = 1
End Enum
Public Enum Throughput
    NormalThroughput = 0
    HighThroughput = 1
End Enum
Public Enum LocRequiresFreq
    Low = 0
    Medium = 1
    High = 2
End Enum
Public Enum Delay
    NormalDelay = 0
    LowDelay = 1
End Enum
