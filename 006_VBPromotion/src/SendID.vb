''' <summary>
''' The handler type of RolloverImage.evtSendID: it carries the clicked control's Action.
''' </summary>
Public Delegate Sub SendID(ByVal action As String)
