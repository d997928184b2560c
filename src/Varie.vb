''' <summary>
''' Global state shared across the program, plus a hex-to-Integer parser and a helper that re-shows
''' the tcpComm form while a flag is raised.
''' </summary>
Module Varie

    Public errCount As Byte
    Public flag_mantieni_applicazione, Reset_from_appli As Boolean
    Public Save_index As Short
    Public ricevuto As String
    Public fs As New Scripting.FileSystemObject
    Public language As Scripting.TextStream
    Public ServerIP As String
    Public ServerPort As String
    Public getData As String
    Public EncstrData As System.Array
    Public newProtocol As Byte
    Public newPortStr As String
    Public flag_trasmesso As Boolean
    Public TestTimer As Double

    Public Function Hex_To_Dec(ByVal esa As String) As Integer
        ' Parses base 16, so "1F" gives 31; invalid text throws because this function handles no
        ' errors.
        Hex_To_Dec = Convert.ToInt32(esa, 16)

    End Function

    Public Function ReloadTcpComm()

        ' Errors are skipped, so flag_mantieni_applicazione is still cleared if Show fails, while
        ' Reset_from_appli stays True afterwards.
        On Error Resume Next
        flag_mantieni_applicazione = True
        Reset_from_appli = True
        tcpComm.Show()
        flag_mantieni_applicazione = False

    End Function

End Module
