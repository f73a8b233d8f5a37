Imports System.Net.Sockets

''' <summary>
''' Reads one framed message from a device over a NetworkStream and decides whether it acknowledges
''' the last command. DecodeData runs the steps in wire order: header fields into the nested HEADER,
''' a data block whose length comes from the header, then the TERMINATOR. After that the LRC is
''' checked and the outcome is stored in Responce. Byte stuffing puts a 0x04 after each 0x02 in the
''' length field and data; the readers allow for it while counting, and Destuffing removes it when
''' the payload is interpreted. _Header and _Terminator keep the last message and are overwritten by
''' each read.
''' </summary>
Friend Class ProtocolDeviceToPC

    ''' <summary>
    ''' VB array bounds are upper indexes, so SYNC is 2 bytes, DataLenght 4, Description 10 and
    ''' every other field 1 byte.
    ''' </summary>
    Private Class HEADER
        Public SYNC(1) As Byte
        Public DataLenght(3) As Byte
        Public Stuff(0) As Byte
        Public IdDevice(0) As Byte
        Public Description(9) As Byte
        Public Sender(0) As Byte
        Public MessageNumber(0) As Byte
        Public Reserved(0) As Byte

        Public Overrides Function ToString() As String
            Return BitConverter.ToString(GetBytes)
        End Function

        Public ReadOnly Property DecodeDescription As String
            Get
                Try
                    Return System.Text.Encoding.Default.GetString(Description)
                Catch ex As Exception

                End Try
                Return ""
            End Get
        End Property

        Public ReadOnly Property DecodeDataLenght As UInteger
            Get
                Try
                    Dim convFunc As UInt32
                    ' Clone hands ReverseBytes a copy, so the stored DataLenght array is not the
                    ' one passed in. Any failure yields 0, which makes ReadDataMessage collect no
                    ' data bytes.
                    convFunc = BitConverter.ToUInt32(ArrayTools.ReverseBytes(DataLenght.Clone), 0)
                    Return convFunc
                Catch ex As Exception

                End Try
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Rebuilds the header as sent on the wire by reinserting a 0x04 after each 0x02 in the
        ''' length field, so 00 00 02 10 becomes 00 00 02 04 10. The Stuff field itself is not
        ''' appended.
        ''' </summary>
        Public ReadOnly Property GetBytes() As Byte()
            Get
                Dim list As List(Of Byte)
                Dim i As Integer
                Try
                    list = New List(Of Byte)
                    list.AddRange(SYNC)
                    For i = 0 To DataLenght.Length - 1
                        list.Add(DataLenght(i))
                        If (DataLenght(i) = &H2) Then
                            list.Add(4) 'STUFF
                        End If
                    Next
                    list.AddRange(IdDevice)
                    list.AddRange(Description)
                    list.AddRange(Sender)
                    list.AddRange(MessageNumber)
                    list.AddRange(Reserved)
                    Return list.ToArray
                Catch ex As Exception

                End Try
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Two ETX bytes followed by one LRC byte, so GetBytes returns three bytes with the LRC at
    ''' index 2.
    ''' </summary>
    Private Class TERMINATOR
        Public ETX(1) As Byte
        Public LRC(0) As Byte

        Public Overrides Function ToString() As String
            Return BitConverter.ToString(GetBytes)
        End Function
        Public ReadOnly Property GetBytes() As Byte()
            Get
                Try
                    Dim list As New List(Of Byte)
                    list.AddRange(ETX)
                    list.AddRange(LRC)
                    Return list.ToArray
                Catch ex As Exception

                End Try
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Each DecodeData overwrites these buffers. Description, MessageNumber, MessageReceived and
    ''' IsValidMessage read whatever the last read left in them.
    ''' </summary>
    Private _Header As New HEADER
    Private _Terminator As New TERMINATOR

    Public Sub New()
        Try
            DataMessageTypeACK = True
        Catch ex As Exception

        End Try
    End Sub

    Private m_ReceivedData() As Byte
    Public Property ReceivedData() As Byte()
        Get
            Return m_ReceivedData
        End Get
        Set(ByVal Value As Byte())
            m_ReceivedData = Value
        End Set
    End Property

    'Identifica il tipo di strumento che ha mandato la risposta
    Public ReadOnly Property IdDevice() As Integer
        Get
            Try
                ' Reads index 3 of ReceivedData, which DecodeData does not fill. Returns 0 when
                ' ReceivedData is Nothing or too short.
                If ReceivedData Is Nothing Then Return 0
                Return Convert.ToInt16(ReceivedData(3))
            Catch ex As Exception

            End Try
            Return 0
        End Get
    End Property
    Public ReadOnly Property IsValidMessage() As Boolean
        Get
            Dim ctrlLrc As Byte
            Dim calcLrc As Byte
            ' Rebuilds header, data and terminator as on the wire. It then compares the received
            ' LRC at terminator index 2 with ArrayTools.CheckSum over that list, passing the count
            ' minus one so the LRC byte is left out. Any exception, such as DataMessage being
            ' Nothing, yields False.
            Try
                Dim list As New List(Of Byte)
                list.AddRange(_Header.GetBytes)
                list.AddRange(DataMessage)
                list.AddRange(_Terminator.GetBytes)
                ctrlLrc = _Terminator.GetBytes()(2)
                calcLrc = ArrayTools.CheckSum(list.ToArray, list.ToArray.Length - 1)
                Return calcLrc = ctrlLrc
            Catch ex As Exception

            End Try
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Drops each 0x04 that directly follows a 0x02. Because b tracks the raw previous byte, 02 04
    ''' 41 becomes 02 41, and 02 04 04 becomes 02 04.
    ''' </summary>
    Private Function Destuffing(ByVal Data() As Byte) As Byte()
        Dim b As Byte
        Dim i As Integer
        Dim list As New List(Of Byte)
        Try
            b = 0
            For i = 0 To Data.Length - 1
                If Not (Data(i) = 4 And b = 2) Then
                    list.Add(Data(i))
                End If
                b = Data(i)
            Next
        Catch ex As Exception

        End Try
        Return list.ToArray
    End Function

    Public ReadOnly Property Description() As String
        Get
            Try
                Return _Header.DecodeDescription
            Catch ex As Exception

            End Try
            Return ""
        End Get
    End Property


    Private m_DataMessage() As Byte
    Public Property DataMessage() As Byte()
        Get
            Return m_DataMessage
        End Get
        Set(ByVal Value As Byte())
            m_DataMessage = Value
        End Set
    End Property

    Public ReadOnly Property DataMessageDestuffed() As Byte()
        Get
            Return Destuffing(m_DataMessage)
        End Get
    End Property
    ''' <summary>
    ''' Takes the last 64 destuffed bytes. With 100 destuffed bytes, indexRif is 36 and bytes 36 to
    ''' 99 are copied.
    ''' </summary>
    Public ReadOnly Property DataMessageDestuffedParams() As Byte()
        Get
            Dim arr() As Byte = Destuffing(m_DataMessage)
            Dim arrCut(63) As Byte
            Dim i, indexRif As Integer

            If Not (arr Is Nothing) Then
                indexRif = arr.Length - 64
                For i = 0 To arrCut.Length - 1

                    arrCut(i) = arr(i + indexRif)
                Next
            End If
            Return arrCut
        End Get
    End Property

    Public ReadOnly Property MessageParam() As String
        Get
            Dim separators As Char()
            Dim StrDestuffedEnc As String
            Dim StrSplit() As String
            Try
                ' Raw data shorter than 64 bytes returns Nothing, as does any exception in this
                ' getter.
                If Not m_DataMessage Is Nothing And m_DataMessage.Length < 64 Then
                    Return Nothing
                End If

                separators = New Char() {"|"c}
                ' The 64 bytes are decoded as UTF-16, giving 32 characters, and the text before
                ' the first '|' is returned. "AB|CD" yields "AB", and text without '|' yields
                ' Nothing.
                StrDestuffedEnc = System.Text.Encoding.Unicode.GetString(DataMessageDestuffedParams)
                If Not (StrDestuffedEnc Is Nothing) And StrDestuffedEnc.Contains("|") Then
                    StrSplit = StrDestuffedEnc.Split(separators)
                    If Not (StrSplit Is Nothing) And StrSplit.Length > 1 Then
                        Return StrSplit(0)
                    End If
                End If
                Return Nothing

            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    'Serve a capire cosa fare dei dati che sono stati inviati dallo strumento
    Private m_Responce As ProtocolEnums.ResponseCommand
    Public Property Responce() As ProtocolEnums.ResponseCommand
        Get
            Return m_Responce
        End Get
        Set(ByVal Value As ProtocolEnums.ResponseCommand)
            m_Responce = Value
        End Set
    End Property


    ''' <summary>
    ''' Each stage runs only if the previous one read completely. A checksum mismatch sets Responce
    ''' to KO, while a short read leaves Responce unchanged. Both cases return Nothing, which a
    ''' Boolean function turns into False.
    ''' </summary>
    Friend Function DecodeData(clientStream As NetworkStream) As Boolean
        Try
            If ReadHeaderMessage(clientStream) Then
                If ReadDataMessage(clientStream) Then
                    If ReadTerminatorMessage(clientStream) Then
                        If IsValidMessage Then
                            Return ProcessData()
                        Else
                            Responce = ProtocolEnums.ResponseCommand.KO
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Only ACK mode is handled. With DataMessageTypeACK False the result is False and Responce is
    ''' not updated.
    ''' </summary>
    Private Function ProcessData() As Boolean
        Try
            If (DataMessageTypeACK = True) Then
                Return ResponceDataACK()
            End If
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Private Function ResponceDataACK() As Boolean
        Try
            ' The third raw data byte decides the outcome: 6 gives OK and anything else gives KO.
            ' DataMessage is still stuffed here, so this index counts stuffing bytes too.
            If (DataMessage(2) = 6) Then
                Responce = ProtocolEnums.ResponseCommand.OK
            Else
                Responce = ProtocolEnums.ResponseCommand.KO
            End If
            Return True
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Private Function ReadTerminatorMessage(clientStream As NetworkStream) As Boolean
        Try
            ' AndAlso skips the LRC read when ETX came up short. The result is True only when all
            ' three terminator bytes arrived.
            Return ReadFull(clientStream, _Terminator.ETX) = _Terminator.ETX.Length AndAlso
                   ReadFull(clientStream, _Terminator.LRC) = _Terminator.LRC.Length

        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' NetworkStream.Read may return fewer bytes than requested, so this loops until the buffer is
    ''' full. A return of 0 means the peer closed, and the shorter total tells the caller the field
    ''' is incomplete.
    ''' </summary>
    Private Function ReadFull(clientStream As NetworkStream, buffer() As Byte) As Integer
        Dim total As Integer = 0
        While total < buffer.Length
            Dim n As Integer = clientStream.Read(buffer, total, buffer.Length - total)
            If n = 0 Then Exit While
            total += n
        End While
        Return total
    End Function

    Private Function ReadDataMessage(clientStream As NetworkStream) As Boolean
        Try
            Dim buff() As Byte
            Dim List As New List(Of Byte)
            ReDim buff(0)
            Dim DataLenghtDataMessage As Integer = _Header.DecodeDataLenght
            Dim rightByte As Boolean
            rightByte = False

            ' Reads one byte at a time until the declared length is reached, adding one to the
            ' target for each 0x02 because a stuffing byte follows it. With a declared length of 5
            ' and one 0x02 in the data, six raw bytes are read and kept, stuffing included.
            While List.Count < DataLenghtDataMessage
                Dim bytesRead As Integer = clientStream.Read(buff, 0, buff.Length)
                If bytesRead = 0 Then
                    Return False
                End If
                If bytesRead = buff.Length Then
                    List.AddRange(buff)
                    If buff(0) = 2 Then
                        DataLenghtDataMessage = DataLenghtDataMessage + 1
                    End If
                End If
            End While
            DataMessage = List.ToArray
            Return True
        Catch ex As Exception

        End Try

        Return False
    End Function

    ''' <summary>
    ''' AndAlso stops at the first incomplete field. The length field goes through
    ''' ReadeHeaderMessageLenght so that its stuffing is removed before it is stored.
    ''' </summary>
    Private Function ReadHeaderMessage(clientStream As NetworkStream) As Boolean
        Try
            Return ReadFull(clientStream, _Header.SYNC) = _Header.SYNC.Length AndAlso          '0x01 0x02
                   ReadeHeaderMessageLenght(clientStream) = _Header.DataLenght.Length AndAlso                   '0x01 0x01 0x02 0x02
                   ReadFull(clientStream, _Header.IdDevice) = _Header.IdDevice.Length AndAlso              '0x01
                   ReadFull(clientStream, _Header.Description) = _Header.Description.Length AndAlso      'range 0x20 - 0x7E -> 10 byte
                   ReadFull(clientStream, _Header.Sender) = _Header.Sender.Length AndAlso  '0x3C -> se viene da PC o 0x3E -> se viene da strumento
                   ReadFull(clientStream, _Header.MessageNumber) = _Header.MessageNumber.Length AndAlso  'Identificativo Messaggio
                   ReadFull(clientStream, _Header.Reserved) = _Header.Reserved.Length 'Riservato tenuto a 0x00, e' il FWRevision


        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    'Indica se il messaggio deve solo rispondere ACK senza fare niente
    Private m_DataMessageTypeACK As Boolean
    Public Property DataMessageTypeACK() As Boolean
        Get
            Return m_DataMessageTypeACK
        End Get
        Set(ByVal Value As Boolean)
            m_DataMessageTypeACK = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns a dash-separated hex dump of the last message, rebuilt from the buffers with
    ''' stuffing restored in the length field. Returns empty text on failure.
    ''' </summary>
    Public ReadOnly Property MessageReceived() As String
        Get
            Try
                Dim lst As New List(Of Byte)
                lst.AddRange(_Header.GetBytes)
                lst.AddRange(DataMessage)
                lst.AddRange(_Terminator.GetBytes)
                Return BitConverter.ToString(lst.ToArray)
            Catch ex As Exception

            End Try
            Return ""
        End Get
    End Property

    Public ReadOnly Property MessageNumber() As Byte
        Get
            Return _Header.MessageNumber(0)
        End Get
    End Property

    Private Function ReadeHeaderMessageLenght(clientStream As NetworkStream) As Integer
        Dim List As New List(Of Byte)
        Dim buff(0) As Byte
        Dim lastByte As Byte
        Try
            Dim rightByte As Boolean
            lastByte = 0
            rightByte = False
            ' Collects four length bytes, skipping a 0x04 that directly follows a 0x02. Wire bytes
            ' 00 02 04 00 10 give 00 02 00 10.
            While List.Count < 4

                If clientStream.Read(buff, 0, buff.Length) = 0 Then
                    Return 0
                End If

                If Not (buff(0) = &H4 And lastByte = &H2) Then
                    List.Add(buff(0))
                End If
                lastByte = buff(0)
            End While
            ' When the fourth kept byte is 0x02, its stuffing byte is still unread. One more byte
            ' is consumed and discarded so it is not taken as IdDevice.
            If lastByte = &H2 Then
                If clientStream.Read(buff, 0, buff.Length) = 0 Then
                    Return 0
                End If
            End If

            _Header.DataLenght = List.ToArray

            ' Returns 4 on success, which ReadHeaderMessage compares with the field size. Returns
            ' 0 when the stream closes early.
            Return List.Count
        Catch ex As Exception

        End Try
        Return Nothing
    End Function
End Class
