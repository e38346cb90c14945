''' <summary>
''' The program's licence check. The serial rule is not part of these sources, so no serial passes
''' it here and the serial gate stays closed.
''' </summary>
Public Module serialNumber

    Public Function verify(ByVal serial As String) As Boolean
        Return False
    End Function

End Module
