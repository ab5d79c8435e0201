' Stand-in for the controller API's types: only the members that the operator panel uses.

Public Enum eCncRC
    CNCRC_OK = 0
    CNCRC_ERROR = 1
End Enum

Public Enum eCncAxisIndex
    CNCAXIS_X = 0
    CNCAXIS_Y = 1
    CNCAXIS_Z = 2
End Enum

Public Enum eCncErrorClass
    CNCEC_ERROR = 0
    CNCEC_INFORMATION_WITH_PARAMETER = 1
End Enum

Public Enum eCncIOID
    SAFETY_INPUT_SEQUENCE = 0
    CNC_IO_SPINDLE_ON = 1
End Enum

Public Enum eCncState
    CNCST_NOT_CONNECTED = 0
    CNCST_READY = 1
    CNCST_RUNNING = 2
    CNCST_PAUSED = 3
    CNCST_JOGGING = 4
End Enum

Public Structure CncPosition
    Public x As Double
    Public y As Double
    Public z As Double
End Structure

Public Structure CncIOPort
    Public value As Integer
End Structure

Public Structure CncTool
    Public zOffset As Double
End Structure

Public Structure CncLogMessage
    Public ErrorClass As eCncErrorClass
    Public Text As String
    Public Par1Name As String
    Public Par2Name As String
    Public Par3Name As String
    Public Par4Name As String
    Public Par5Name As String
    Public Par6Name As String
    Public Par7Name As String
    Public Par1Number As Integer
    Public Par2Number As Integer
    Public Par3Number As Integer
    Public Par4Number As Integer
    Public Par5Number As Integer
    Public Par6Number As Integer
    Public Par7Number As Integer
End Structure
