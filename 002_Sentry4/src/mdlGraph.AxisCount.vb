' Counts how many of the four lowest bits of a flag value are set, returning 0 to 4.
Partial Module mdlGraph

    '******************************************************************************************************************************************
    '* GetNumAxes
    '*
    '* Counts the data axes whose bits are set in DataBits.
    '*
    '******************************************************************************************************************************************
    Public Function GetNumAxes(ByRef DataBits As Short) As Short

        ' Starts at zero, so a value with none of bits 1, 2, 4 or 8 set returns 0; any higher bits
        ' are ignored.
        GetNumAxes = 0

        ' Each test adds one for a set bit, so a DataBits of 5 (bits 1 and 4) gives 2.
        If (DataBits And 1) <> 0 Then GetNumAxes = GetNumAxes + 1
        If (DataBits And 2) <> 0 Then GetNumAxes = GetNumAxes + 1
        If (DataBits And 4) <> 0 Then GetNumAxes = GetNumAxes + 1
        If (DataBits And 8) <> 0 Then GetNumAxes = GetNumAxes + 1

    End Function

End Module
