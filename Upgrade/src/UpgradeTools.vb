Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Imports System.Threading


Public Class UpgradeTools

    ''' <summary>
    ''' Set by GotData once the read loop ends, on end of stream or a failed read, releasing the
    ''' WaitOne in Download; it resets itself after each wait.
    ''' </summary>
    Private ev As New AutoResetEvent(False)
    ''' <summary>
    ''' Holds the exception from a failed EndRead so Download can rethrow it on the waiting thread;
    ''' cleared at the start of each Download.
    ''' </summary>
    Private failure As Exception

#Region "Downloading a File"
    ''' <summary>
    ''' Callback of the asynchronous read chain: each call finishes one read, writes those bytes to
    ''' the file and starts the next read with itself as callback, until a read returns zero.
    ''' </summary>
    Private Sub GotData(ByVal ar As IAsyncResult)

        Dim state As State = CType(ar.AsyncState, State)
        Dim bytes As Integer
        Try
            ' If EndRead throws, bytes stays 0, so the else branch below closes everything and
            ' signals, letting Download rethrow.
            bytes = state.InputStream.EndRead(ar)
        Catch ex As Exception
            failure = ex
        End Try

        If bytes > 0 Then
            state.OutputStream.Write(state.Data, 0, bytes)
            ' With the 8,192-byte buffer, a 20,000-byte body could arrive as 8192, 8192 and 3616
            ' bytes, then a zero read ends the loop.
            state.InputStream.BeginRead(state.Data, 0, state.Data.Length, _
                    New AsyncCallback(AddressOf GotData), state)
        Else

            state.OutputStream.Close()
            If Not (state.DontCloseInputStream) AndAlso Not (state.InputStream Is Nothing) Then
                state.InputStream.Close()
            End If
            If Not state.Response Is Nothing Then
                state.Response.Close()
            End If
            ' The event is set only after the closes above, so Download resumes after the output
            ' file has been closed.
            ev.Set()
        End If
    End Sub

    ''' <summary>
    ''' Blocks the caller until the asynchronous copy into FileName finishes; on any error it shows
    ''' a message box and returns False, otherwise True.
    ''' </summary>
    Public Function Download(ByVal Url As String, ByVal FileName As String) As Boolean

        Dim DefaultCred As WebProxy = New WebProxy()

        Dim Dir As String
        Dir = CType(Registry.GetValue("HKEY_CURRENT_USER\Normevia", "ApplicationInstallPath", ""), String)
        Dir &= "\InstallFiles\"

        Dim state As New State()
        failure = Nothing
        Try


            If Not (File.Exists(FileName)) Then
                If Not Directory.Exists(Dir) Then
                    Directory.CreateDirectory(Dir)
                End If
            End If
            state.OutputStream = New FileStream(FileName, FileMode.Create)
            ' Appending the current time as a query string makes the URL differ between calls made
            ' in different seconds; its text depends on the locale's time format.
            Dim ReqURL As String = Url & "?" & FormatDateTime(Now, DateFormat.LongTime)
            Dim Req = CType(WebRequest.Create(ReqURL), HttpWebRequest)
            DefaultCred.Credentials = CredentialCache.DefaultCredentials

            Req.Method = "GET"
            state.Response = CType(Req.GetResponse(), HttpWebResponse)
            state.InputStream = state.Response.GetResponseStream
            state.InputStream.BeginRead(state.Data, 0, state.Data.Length, AddressOf GotData, state)

            ev.WaitOne()
            ' Rethrows the read failure so the catch blocks below report it.
            If Not failure Is Nothing Then Throw failure

        Catch ex As UnauthorizedAccessException
            MsgBox("Access is denied. Unable to download the new version to your hard drive.", MsgBoxStyle.Information)
            Return False
        Catch ex As Exception
            MsgBox("An error occurred downloading the latest update. " & ex.Message, MsgBoxStyle.Information)
            Return False
        Finally
            ' Also covers errors thrown before the read loop started, when GotData never ran to
            ' close the file.
            If Not state.OutputStream Is Nothing Then state.OutputStream.Close()
        End Try

        Return True

    End Function
#End Region

End Class

''' <summary>
''' Carries the buffer, streams and response from Download through each GotData callback.
''' </summary>
Public Class State
    Public Sub New()
    End Sub

    ''' <summary>
    ''' 8,192-byte buffer (indices 0 to 8191), reused for every read.
    ''' </summary>
    Private _data(8191) As Byte
    Property Data() As Byte()
        Get
            Return Me._data
        End Get
        Set(ByVal Value As Byte())
            Me._data = Value
        End Set
    End Property

    Private _outputstream As FileStream
    Property OutputStream() As FileStream
        Get
            Return Me._outputstream
        End Get
        Set(ByVal Value As FileStream)
            Me._outputstream = Value
        End Set
    End Property

    Private _inputstream As Stream
    Property InputStream() As Stream
        Get
            Return Me._inputstream
        End Get
        Set(ByVal Value As Stream)
            Me._inputstream = Value
        End Set
    End Property

    Private _response As HttpWebResponse
    Property Response() As HttpWebResponse
        Get
            Return Me._response
        End Get
        Set(ByVal Value As HttpWebResponse)
            Me._response = Value
        End Set
    End Property

    Private _dontCloseInputStream As Boolean
    ''' <summary>
    ''' When True, GotData leaves InputStream open at the end; Download never sets it, so it is
    ''' False there.
    ''' </summary>
    Property DontCloseInputStream() As Boolean
        Get
            Return Me._dontCloseInputStream
        End Get
        Set(ByVal Value As Boolean)
            Me._dontCloseInputStream = Value
        End Set
    End Property

End Class
