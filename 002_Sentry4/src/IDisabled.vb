''' <summary>
''' Requires implementers to expose the back and fore colors shown while disabled.
''' </summary>
Public Interface IDisabled
#Region "   Properties "
    Property BackColorDisabled As System.Drawing.Color
    Property ForeColorDisabled As System.Drawing.Color
#End Region

End Interface
