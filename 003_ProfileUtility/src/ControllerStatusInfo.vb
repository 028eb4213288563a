''' <summary>
''' The controller's profile status as read by Main1.GetControllerProfileStatus: the status code,
''' whether the read succeeded and the step type. A structure, so each handler gets its own copy.
''' </summary>
Public Structure ControllerStatusInfo
    Public ProfileStatus As Integer
    Public CommunicationOK As Boolean
    Public StepType As Integer
End Structure
