''' <summary>
''' Texts of the error codes 1 to 7 that the pyrometer sends after a NAK; DisplayErrorMsg shows them.
''' </summary>
Module basMain

    Public ErrCode1 As String = "Error 1: checksum error in the command"
    Public ErrCode2 As String = "Error 2: unknown command"
    Public ErrCode3 As String = "Error 3: unknown segment or item"
    Public ErrCode4 As String = "Error 4: value out of range"
    Public ErrCode5 As String = "Error 5: the item is read-only"
    Public ErrCode6 As String = "Error 6: wrong number of values in the command"
    Public ErrCode7 As String = "Error 7: the pyrometer is busy"

End Module
