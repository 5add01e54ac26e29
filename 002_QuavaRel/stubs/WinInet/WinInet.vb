' Stand-in for the WinINet (wininet.dll) and kernel32 functions and constants that filetrf calls,
' which don't exist here. InternetOpen gives a handle that is not 0 and InternetCloseHandle
' releases it; FormatMessage and InternetGetLastResponseInfo give the text of the error asked for.
Public Module WinInet
    Public Const FORMAT_MESSAGE_FROM_HMODULE As Integer = &H800
    Public Const ERROR_INTERNET_EXTENDED_ERROR As Integer = 12003

    ''' <summary>
    ''' Tracks handles that have been given out and not yet closed; InternetCloseHandle succeeds
    ''' only for a handle in this set.
    ''' </summary>
    Private ReadOnly OpenHandles As New HashSet(Of Integer)
    Private LastHandle As Integer

    Private ReadOnly Messages As New Dictionary(Of Integer, String) From {
        {12002, "The operation timed out"},
        {12003, "An extended error was returned from the server."},
        {12007, "The server name could not be resolved"},
        {12014, "The password was not allowed"},
        {12015, "The user name was not allowed"},
        {12029, "A connection with the server could not be established"},
        {12030, "The connection with the server was terminated abnormally"}}

    Public Function InternetOpen(ByVal sAgent As String, ByVal lAccessType As Integer, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Integer) As Integer
        ' Handles count up from 1, so the first call gives 1 and no handle is 0; closed numbers
        ' are not reused.
        LastHandle += 1
        OpenHandles.Add(LastHandle)
        Return LastHandle
    End Function

    Public Function InternetCloseHandle(ByVal hInet As Integer) As Integer
        ' Gives 1 on the first close of an open handle, and 0 for an unknown or already closed
        ' one.
        Return If(OpenHandles.Remove(hInet), 1, 0)
    End Function

    Public Function GetModuleHandle(ByVal lpModuleName As String) As Integer
        ' Only "wininet.dll", in any letter case, gives a nonzero handle.
        Return If(String.Equals(lpModuleName, "wininet.dll", StringComparison.OrdinalIgnoreCase), 1, 0)
    End Function

    Private Function MessageText(ByVal dwError As Integer) As String
        Dim text As String = Nothing
        ' Codes not in the table fall back to the system's Win32 message text for that code.
        If Not Messages.TryGetValue(dwError, text) Then text = New ComponentModel.Win32Exception(dwError).Message
        Return text
    End Function

    Public Function FormatMessage(ByVal dwFlags As Integer, ByVal lpSource As Integer, ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, ByRef lpBuffer As String, ByVal nSize As Integer, ByVal Arguments As Integer) As Integer
        ' Text is cut to nSize characters: with nSize 10, code 12002 gives "The operat" and
        ' returns 10. The flags, source, language and Arguments are ignored.
        lpBuffer = Left(MessageText(dwMessageId), nSize)
        Return lpBuffer.Length
    End Function

    Public Function InternetGetLastResponseInfo(ByRef lpdwError As Integer, ByRef lpszBuffer As String, ByRef lpdwBufferLength As Integer) As Boolean
        ' lpdwError is read, not set, so the caller's code picks the text. The buffer length is
        ' then set to the text's length, and the result is always True.
        lpszBuffer = Left(MessageText(lpdwError), lpdwBufferLength)
        lpdwBufferLength = lpszBuffer.Length
        Return True
    End Function
End Module
