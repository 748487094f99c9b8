#Region "Enums"
''' <summary>
''' Used for setting AutoComplete String inside text box modes
''' </summary>
''' <remarks></remarks>
Public Enum SetAction
    ''' <summary>
    ''' The members are 0, 1 and 2 in this order, so reordering them changes their values.
    ''' </summary>
    SetValue
    ClearValue
    DoNotSetValue
End Enum
''' <summary>
''' Used for changing Order of Parameters in lists
''' </summary>
''' <remarks></remarks>
Public Enum OrderDirection
    Up
    Down
End Enum
#End Region
