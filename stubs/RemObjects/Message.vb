' Stands in for RemObjects SDK / Data Abstract: the message (IMessage, BinMessage) and its binary wire format.
'
' Wire format of one message body (request, reply or fault), written with System.IO.BinaryWriter
' (String = 7-bit encoded byte length + UTF-8 bytes; Int32/Int64 little-endian):
'   4 bytes "ROB1"  magic
'   Byte            kind: 1 = request, 2 = reply, 3 = fault
'   16 bytes        client ID (Guid.ToByteArray); the same for every message of one BinMessage object
'   String ×3       library name, interface name, message (method) name (a reply echoes the request's)
'   Int32           parameter count N, then N × (String name, Byte type, value):
'     0 Nothing (no value)      1 String (Utf8, Ansi and Wide strings all travel as UTF-8)
'     2 Boolean (1 byte)        3 Int32                 4 DateTime (Int64, DateTime.ToBinary)
'     5 Binary (Int32 length + bytes)                   6 String() (Int32 count + count × (Byte type, value))
'     7 UserInfo (no payload)
' A reply carries "Result" and the out parameters; a fault carries one String parameter "Message"
' holding the server's error text. Loading a fault raises an Exception with exactly that text.
'
' Server side, with the same code: ReadFromStream(request body); read ClientID, LibraryName,
' InterfaceName, MessageName and parameters by name (ReadUtf8String, ReadBoolean, ...);
' then InitializeResponseMessage + Write*/Write(name, value), or InitializeFaultMessage(text);
' WriteToStream(response body).
Imports System.Collections.Specialized
Imports System.IO
Imports System.Text
Imports RemObjects.SDK.Types

Namespace RemObjects.SDK

    Public Enum StreamingFormat
        [Default]
    End Enum

    Public Enum ParameterDirection
        [In]
        Result
    End Enum

    Public Interface IMessage
        Sub InitializeRequestMessage(aChannel As IClientChannel, aLibraryName As String, aInterfaceName As String, aMessageName As String)
        Sub WriteUtf8String(aName As String, aValue As String)
        Sub WriteAnsiString(aName As String, aValue As String)
        Sub WriteInt32(aName As String, aValue As Integer)
        Sub WriteBoolean(aName As String, aValue As Boolean)
        Sub FinalizeMessage()
        Function Read(aName As String, aType As Type, aFormat As StreamingFormat) As Object
        Function ReadBoolean(aName As String) As Boolean
        Function ReadInt32(aName As String) As Integer
        Function ReadAnsiString(aName As String) As String
        Function ReadWideString(aName As String) As String
        Function ReadDateTime(aName As String) As DateTime
        Sub Clear()
    End Interface

    ''' <summary>Kept only as the message's serializer setting; the format above needs no type factory.</summary>
    Public Class BinSerializer
        Public Property TypeFactory As Object
    End Class

    Public Class BinMessage
        Implements IMessage

        Private Shared ReadOnly Magic As Byte() = Encoding.ASCII.GetBytes("ROB1")
        Private Const KindRequest As Byte = 1, KindReply As Byte = 2, KindFault As Byte = 3
        Private fKind As Byte = KindRequest
        Private fParams As New OrderedDictionary(StringComparer.OrdinalIgnoreCase)

        Public Property ClientID As Guid = Guid.NewGuid()
        Public Property LibraryName As String
        Public Property InterfaceName As String
        Public Property MessageName As String
        Public Property ContentType As String = "application/octet-stream"
        ''' <summary>Largest body the channel sends or accepts, in bytes; 0 = no limit.</summary>
        Public Property MaxMessageSize As Integer
        Public Property MaxDecompressedMessageSize As Integer
        Public Property SerializerInstance As BinSerializer

        Public Sub InitializeRequestMessage(aChannel As IClientChannel, aLibraryName As String, aInterfaceName As String, aMessageName As String) Implements IMessage.InitializeRequestMessage
            Clear()
            LibraryName = aLibraryName : InterfaceName = aInterfaceName : MessageName = aMessageName
        End Sub

        ''' <summary>Server side: turns a loaded request into its (empty) reply, keeping names and client ID.</summary>
        Public Sub InitializeResponseMessage()
            fParams.Clear() : fKind = KindReply
        End Sub

        ''' <summary>Server side: turns the message into a fault carrying aMessageText.</summary>
        Public Sub InitializeFaultMessage(aMessageText As String)
            fParams.Clear() : fKind = KindFault : Write("Message", aMessageText)
        End Sub

        ''' <summary>Clears parameters and makes the message a request again; the client ID stays.</summary>
        Public Sub Clear() Implements IMessage.Clear
            fParams.Clear() : fKind = KindRequest
        End Sub

        ''' <summary>Stores a value under aName; its runtime type picks the wire type (Nothing, String,
        ''' Boolean, Integer, DateTime, Binary, String(), UserInfo).</summary>
        Public Sub Write(aName As String, aValue As Object)
            fParams(aName) = aValue
        End Sub

        Public Sub WriteUtf8String(aName As String, aValue As String) Implements IMessage.WriteUtf8String
            Write(aName, aValue)
        End Sub

        Public Sub WriteAnsiString(aName As String, aValue As String) Implements IMessage.WriteAnsiString
            Write(aName, aValue)
        End Sub

        Public Sub WriteInt32(aName As String, aValue As Integer) Implements IMessage.WriteInt32
            Write(aName, aValue)
        End Sub

        Public Sub WriteBoolean(aName As String, aValue As Boolean) Implements IMessage.WriteBoolean
            Write(aName, aValue)
        End Sub

        ''' <summary>Nothing to do: the body is encoded when the channel sends it (WriteToStream).</summary>
        Public Sub FinalizeMessage() Implements IMessage.FinalizeMessage
        End Sub

        Private Function Value(aName As String) As Object
            If Not fParams.Contains(aName) Then Throw New InvalidDataException(String.Format("Parameter ""{0}"" is missing from message {1}.{2}.", aName, InterfaceName, MessageName))
            Return fParams(aName)
        End Function

        ''' <summary>Returns the value when it is of aType (Binary, String(), UserInfo, ...), else Nothing.</summary>
        Public Function Read(aName As String, aType As Type, aFormat As StreamingFormat) As Object Implements IMessage.Read
            Dim v = Value(aName)
            Return If(v IsNot Nothing AndAlso aType.IsInstanceOfType(v), v, Nothing)
        End Function

        Public Function ReadBoolean(aName As String) As Boolean Implements IMessage.ReadBoolean
            Return CBool(Value(aName))
        End Function

        Public Function ReadInt32(aName As String) As Integer Implements IMessage.ReadInt32
            Return CInt(Value(aName))
        End Function

        Public Function ReadUtf8String(aName As String) As String
            Return CStr(Value(aName))
        End Function

        Public Function ReadAnsiString(aName As String) As String Implements IMessage.ReadAnsiString
            Return CStr(Value(aName))
        End Function

        Public Function ReadWideString(aName As String) As String Implements IMessage.ReadWideString
            Return CStr(Value(aName))
        End Function

        Public Function ReadDateTime(aName As String) As DateTime Implements IMessage.ReadDateTime
            Return CDate(Value(aName))
        End Function

        ''' <summary>Writes the body in the format above.</summary>
        Public Sub WriteToStream(aStream As Stream)
            Using w As New BinaryWriter(aStream, Encoding.UTF8, True)
                w.Write(Magic) : w.Write(fKind) : w.Write(ClientID.ToByteArray())
                w.Write(If(LibraryName, "")) : w.Write(If(InterfaceName, "")) : w.Write(If(MessageName, ""))
                w.Write(fParams.Count)
                For Each p As DictionaryEntry In fParams
                    w.Write(CStr(p.Key)) : WriteValue(w, p.Value)
                Next
            End Using
        End Sub

        Private Shared Sub WriteValue(w As BinaryWriter, v As Object)
            Select Case True
                Case v Is Nothing : w.Write(CByte(0))
                Case TypeOf v Is String : w.Write(CByte(1)) : w.Write(CStr(v))
                Case TypeOf v Is Boolean : w.Write(CByte(2)) : w.Write(CBool(v))
                Case TypeOf v Is Integer : w.Write(CByte(3)) : w.Write(CInt(v))
                Case TypeOf v Is DateTime : w.Write(CByte(4)) : w.Write(CDate(v).ToBinary())
                Case TypeOf v Is Binary
                    Dim b = DirectCast(v, Binary).ToArray()
                    w.Write(CByte(5)) : w.Write(b.Length) : w.Write(b)
                Case TypeOf v Is String()
                    Dim a = DirectCast(v, String())
                    w.Write(CByte(6)) : w.Write(a.Length)
                    For Each s In a : WriteValue(w, s) : Next
                Case TypeOf v Is DataAbstract.Server.UserInfo : w.Write(CByte(7))
                Case Else : Throw New NotSupportedException("No wire type for " & v.GetType().FullName)
            End Select
        End Sub

        ''' <summary>Loads a body in the format above, replacing kind, names, client ID and parameters.
        ''' A fault raises an Exception whose Message is the server's text.</summary>
        Public Sub ReadFromStream(aStream As Stream)
            Using r As New BinaryReader(aStream, Encoding.UTF8, True)
                Dim m = r.ReadBytes(4)
                If m.Length <> 4 OrElse m(0) <> Magic(0) OrElse m(1) <> Magic(1) OrElse m(2) <> Magic(2) OrElse m(3) <> Magic(3) Then Throw New InvalidDataException("Not a message body.")
                fKind = r.ReadByte() : ClientID = New Guid(r.ReadBytes(16))
                LibraryName = r.ReadString() : InterfaceName = r.ReadString() : MessageName = r.ReadString()
                fParams.Clear()
                For i = 1 To r.ReadInt32()
                    Dim name = r.ReadString()
                    fParams(name) = ReadValue(r)
                Next
            End Using
            If fKind = KindFault Then Throw New Exception(ReadAnsiString("Message"))
        End Sub

        Private Shared Function ReadValue(r As BinaryReader) As Object
            Select Case r.ReadByte()
                Case 0 : Return Nothing
                Case 1 : Return r.ReadString()
                Case 2 : Return r.ReadBoolean()
                Case 3 : Return r.ReadInt32()
                Case 4 : Return DateTime.FromBinary(r.ReadInt64())
                Case 5
                    Dim n = r.ReadInt32(), bytes = r.ReadBytes(n)
                    If bytes.Length <> n Then Throw New EndOfStreamException()
                    Dim b As New Binary
                    b.Write(bytes, 0, n) : b.Position = 0
                    Return b
                Case 6
                    Dim a(r.ReadInt32() - 1) As String
                    For i = 0 To a.Length - 1 : a(i) = CStr(ReadValue(r)) : Next
                    Return a
                Case 7 : Return New DataAbstract.Server.UserInfo()
                Case Else : Throw New InvalidDataException("Unknown wire type in message body.")
            End Select
        End Function

    End Class

End Namespace
