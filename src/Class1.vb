''' <summary>
''' Global state shared across the program: numeric weight statistics, their formatted string forms,
''' a count, a file name and a byte flag. The Statistics form reads the count, MaxWeightData and the
''' string forms.
''' </summary>
Module Class1

    Public MiniWeightData As Double
    Public MaxWeightData As Double
    Public AveWeightData As Double
    Public TotalWeightData As Double
    Public SubWeightData As Double
    Public StdWeightData As Double
    Public CV As Double
    Public DataNum As Double
    Public FileName As String

    Public S_MiniWeightData As String
    Public S_MaxWeightData As String
    Public S_AveWeightData As String
    Public S_TotalWeightData As String
    Public S_SubWeightData As String
    Public S_StdWeightData As String
    Public S_CV As String

    Public OpForm_F As Byte

End Module
