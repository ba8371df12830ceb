''' <summary>
''' Declares per-index allow flags: one query and one setter, both returning Boolean.
''' </summary>
Friend Interface IAccessRule
    Function IsAllowed(index As Integer) As Boolean

    Function SetAllowed(index As Integer, allowed As Boolean) As Boolean

End Interface
