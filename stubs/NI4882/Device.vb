' Stand-in for NationalInstruments.NI4882.Device, the NI-488.2 driver, which is a host: the GPIB bus
' is a TCP connection to the AFG stand-in on this machine (127.0.0.1, port NI4882_PORT, default
' 5025). The first line sent names the primary address; an instrument that does not listen at that
' address closes the connection, and the next read fails with an IOException as a bus with no
' listener does.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks

Namespace NationalInstruments.NI4882
    Public Enum GpibStatusFlags
        Complete = &H100
    End Enum

    Public Class Device
        Implements IDisposable
        Private Client As TcpClient
        Private Stream As NetworkStream
        Public SynchronizeCallbacks As Boolean
        Public ReadOnly Property LastStatus As GpibStatusFlags = GpibStatusFlags.Complete

        Public Sub New(ByVal BoardNumber As Integer, ByVal PrimaryAddress As Byte)
            Dim Port As String = Environment.GetEnvironmentVariable("NI4882_PORT")
            Try
                Client = New TcpClient("127.0.0.1", If(String.IsNullOrEmpty(Port), 5025, CInt(Port)))
                Stream = Client.GetStream()
                Write("GPIB " & PrimaryAddress & vbLf)
            Catch ex As SocketException
                Client = Nothing
            End Try
        End Sub

        Private Function Bus() As NetworkStream
            If Client Is Nothing Then Throw New IOException("No listener on the GPIB bus")
            Return Stream
        End Function

        Public Sub Write(ByVal Data As String)
            Write(Text.Encoding.ASCII.GetBytes(Data))
        End Sub

        Public Sub Write(ByVal Data As Byte())
            Bus().Write(Data, 0, Data.Length)
        End Sub

        ' Reads one reply, up to and including its line feed.
        Public Function ReadByteArray() As Byte()
            Dim Reply As New MemoryStream
            Dim b As Integer
            Do
                b = Bus().ReadByte()
                If b < 0 Then Throw New IOException("No listener on the GPIB bus")
                Reply.WriteByte(CByte(b))
            Loop Until b = 10
            Return Reply.ToArray()
        End Function

        Public Function ReadString() As String
            Return Text.Encoding.ASCII.GetString(ReadByteArray())
        End Function

        Public Function BeginWrite(ByVal Data As Byte(), ByVal Callback As AsyncCallback, ByVal State As Object) As IAsyncResult
            Dim Context As SynchronizationContext = If(SynchronizeCallbacks, SynchronizationContext.Current, Nothing)
            Dim Job As Task = Task.Factory.StartNew(Sub(s) Write(Data), State)
            Job.ContinueWith(Sub(t)
                                 If Context Is Nothing Then Callback(t) Else Context.Post(Sub(x) Callback(t), Nothing)
                             End Sub)
            Return Job
        End Function

        Public Sub EndWrite(ByVal Result As IAsyncResult)
            CType(Result, Task).Wait()
        End Sub

        ' A write already on the bus runs to its end.
        Public Sub Terminate(ByVal Result As IAsyncResult)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Client IsNot Nothing Then Client.Close()
        End Sub
    End Class
End Namespace
