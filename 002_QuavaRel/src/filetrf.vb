' Uploads a local file to an FTP server and reports progress in OrdersFrm.labelStatus. Load opens
' a WinINet session handle, posts a connected status, then calls butClose1, which closes the form.
' Closing the form releases the session handle. put sends the shared filename to
' My.Settings.FtpServer joined with srfilename through FtpWebRequest, so both shared fields must
' be set before put is called. ErrorOut turns WinINet error codes into message text.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Net

<ComClass()> Public Class filetrf
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared so callers can set them without holding an instance: filename is the local path,
    ''' srfilename is appended to the server setting to form the target URI.
    ''' </summary>
    Public Shared filename As String
    Public Shared srfilename As String
    Dim hConnection As Integer
    Dim hOpen As Integer
    Dim hFile As Integer
    Dim dwType As Integer
    Dim dwSeman As Integer

    Public Sub butClose1()

		' Any nonzero handle counts as open; resetting it to 0 afterwards keeps a second call from
		' closing it again.
		If hConnection Then
			InternetCloseHandle(hConnection)
		End If
		
		hConnection = 0
		Me.Close()
		
	End Sub
	
    Public Sub ShowConnected()
        ' An exception raised while updating the status label is ignored, so reporting status
        ' never stops the caller.
        Try
            OrdersFrm.labelStatus.Text = "Connected! to server"
        Catch e As Exception

        End Try
    End Sub
    Private Sub ErrorOut(ByVal dwError As Integer, ByRef szFunc As String)
		
		Dim dwBuffLength As Integer
		Dim szErrorText As String
		Dim szMessageText As String
		Dim nReturn As Integer
		Dim dwInternetError As Integer
		szErrorText = Space(256)
        ' FormatMessage looks the code up in wininet.dll's message table and returns the number of
        ' characters written, which trims the 256-space buffer below.
        nReturn = FormatMessage(FORMAT_MESSAGE_FROM_HMODULE, GetModuleHandle("wininet.dll"), dwError, 0, szErrorText, 256, 0)
		szMessageText = szFunc & " error code: " & CStr(dwError) & " Message:m " & Microsoft.VisualBasic.Left(szErrorText, nReturn)
		Debug.Print(szMessageText)
		MsgBox(szMessageText, MsgBoxStyle.OkOnly, "SimpleFtp")
		' For an extended error, the server's last response text is fetched into a 2048-character
		' buffer and only printed to the debug output.
		If dwError = ERROR_INTERNET_EXTENDED_ERROR Then
			dwBuffLength = 2048
			szErrorText = Space(dwBuffLength)
			nReturn = CInt(InternetGetLastResponseInfo(dwInternetError, szErrorText, dwBuffLength))
			Debug.Print(Microsoft.VisualBasic.Left(szErrorText, dwBuffLength))
		End If
		
	End Sub
	
	Private Sub filetrf_FormClosed() Handles Me.FormClosed
		InternetCloseHandle(hOpen)
	End Sub
Public Sub filetrf_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

	' A zero handle means the call failed; Err.LastDllError is read for the cause and the form is
	' closed.
	hOpen = InternetOpen("My VB Test", 0, vbNullString, vbNullString, 0)
	
	If hOpen = 0 Then
		ErrorOut(Err.LastDllError, "InternetOpen")
		Me.Close()
	End If
	
	dwType = 1
	dwSeman = 0
	hConnection = 0
	' Load ends by posting the connected status and then closing the form through butClose1.
	ShowConnected()
	butClose1()
End Sub


Public Sub put()
    ' The URI is the setting and srfilename concatenated directly, so the setting must supply the
    ' scheme and any trailing separator for Uri to accept it.
    If Not UploadFile(filename, My.Settings.FtpServer & srfilename, "YOUR_FTP_USER", "YOUR_FTP_PASSWORD") Then
        ErrorOut(Err.LastDllError, filename)
        OrdersFrm.labelStatus.Text = "Please contect support on 000 000 0000"
    Else
        OrdersFrm.labelStatus.Text = "File transfered! "
        butClose1()
    End If
End Sub


Public Function UploadFile(ByVal _FileName As String, ByVal _UploadPath As String, ByVal _FTPUser As String, ByVal _FTPPass As String) As Boolean
    Dim myFtp As FtpWebRequest
    Dim LocalFile As FileStream
    Dim FileContents() As Byte
    Dim FileInfo As New System.IO.FileInfo(_FileName)

    myFtp = FtpWebRequest.Create(New Uri(_UploadPath))

    myFtp.Credentials = New System.Net.NetworkCredential(_FTPUser, _FTPPass)

    ' Without keep-alive, the control connection closes after this single request. The timeout is
    ' 20 000 ms. Binary mode sends the file bytes unchanged.
    myFtp.KeepAlive = False

    myFtp.Timeout = 20000

    myFtp.Method = System.Net.WebRequestMethods.Ftp.UploadFile

    myFtp.UseBinary = True

    myFtp.ContentLength = FileInfo.Length

    Dim BufferLength As Integer = 2048

    ReDim FileContents(BufferLength - 1)

    LocalFile = FileInfo.OpenRead()

    Try
        Dim FtpStream As Stream = myFtp.GetRequestStream()
        ' Each Read returns up to 2048 bytes and 0 at end of file, and only ByteCount bytes are
        ' written. A 5000-byte file goes out as 2048, 2048 and 904 bytes.
        Dim ByteCount As Integer = LocalFile.Read(FileContents, 0, BufferLength)

        Do While ByteCount <> 0
            FtpStream.Write(FileContents, 0, ByteCount)
            ByteCount = LocalFile.Read(FileContents, 0, BufferLength)
        Loop

        FtpStream.Close()
        FtpStream.Dispose()
        LocalFile.Close()
        LocalFile.Dispose()

        Return True
    Catch ex As Exception
        LocalFile.Close()
        myFtp.Abort()
        Return False
    End Try

End Function
End Class
