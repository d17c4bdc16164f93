''' <summary>
''' Every function shares this one port object, so only one port is open at a time and calls must
''' not overlap.
''' </summary>
Module ModModemControl
    'All functions related to modem control

    Private WithEvents m_CommPort As New Rs232
    Private m_IsModemFound As Boolean = False

    ''' <summary>
    ''' Probes use 1200 baud, 8 data bits, no parity and 1 stop bit.
    ''' </summary>
    Dim lgBaudRate As Int32 = 1200
    Dim lgDataBits As Int32 = 8
    Dim lgBufferSize As Int32 = 4096
    '***************************************************************
    '* Function: IsPortAvailable
    '* Description:
    '*   Checks if the COM port exists and opens. Returns TRUE if successful.
    '* Parameters:
    '*   ComPort = The numeric value of the COM port to check for.
    '***************************************************************

    Public Function IsPortAvailable(ByVal ComPort As Integer) As Boolean
        ' The port is opened and closed at once. Any exception counts as not available.
        Try
            m_CommPort.Open(ComPort, lgBaudRate, lgDataBits, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, lgBufferSize)
            m_CommPort.Close()
            Return True
        Catch
            Return False
        End Try
    End Function

    '***************************************************************
    '* Function: IsPortAModem
    '* Description:
    '*   Checks if a modem is on the COM port. Returns TRUE if true.
    '* Parameters:
    '*   Port = The numeric value of the COM port to check for the modem.
    '***************************************************************

    Public Function IsPortAModem(ByVal Port As Integer) As Boolean
        Dim byteRead As Byte

        Try
            m_CommPort.Open(Port, lgBaudRate, lgDataBits, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, lgBufferSize)
            'First try sending an AT command and read back the response
            m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("AT" & Chr(13)))
            ' Gives the modem 200 ms to answer before reading.
            System.Threading.Thread.Sleep(200)
            'Give time for the remote process to respond then read the response
            System.Windows.Forms.Application.DoEvents()

            Try
                ' Any byte received counts as a modem. If Read throws, the port is closed and
                ' reported as not a modem.
                m_CommPort.Read(1)
                m_CommPort.ClearInputBuffer()
                m_CommPort.Close()
                Return True
            Catch ex As Exception
                m_CommPort.Close()
                Return False
            End Try
        Catch ex As Exception
            Try
                m_CommPort.Close()
            Catch
            End Try
            Return False
        End Try
    End Function

    '***************************************************************
    '* Function: IdentifyModem
    '* Description:
    '*   Returns the identification string of the modem connected, or blank ("")
    '*   if not successful.
    '*
    '* Parameters:
    '*   Port = The numeric value of the COM port to check for the modem connected.
    '***************************************************************
    Public Function IdentifyModem(ByVal Port As Integer) As String

        Dim answerString As String = ""

        Try
            ' A failed open is ignored. Errors in later steps are swallowed too, so the caller
            ' sees only an empty or partial string.
            m_CommPort.Open(Port, lgBaudRate, lgDataBits, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, lgBufferSize)
        Catch ex As Exception
        End Try

        Try
            m_CommPort.Write(System.Text.Encoding.ASCII.GetBytes("ATI4" & Chr(13)))
            System.Threading.Thread.Sleep(400)

            Try
                ' Reads one byte at a time until Read returns -1 or throws. InputStream(0) holds
                ' the byte just read.
                While m_CommPort.Read(1) <> -1
                    answerString = answerString & Chr(m_CommPort.InputStream(0))
                End While
            Catch ex As Exception
            End Try

            'Remove CR and LF's
            answerString = Trim(Replace(answerString, Chr(13), ""))
            ' After removing CR and LF, an echoed reply like "ATI4", model text, "OK" becomes
            ' "ATI4<model>OK", which the next two steps trim to just the model text.
            answerString = Trim(Replace(answerString, Chr(10), ""))

            'Remove the leading original modem information request
            If Left(answerString, 4) = "ATI4" Then
                answerString = Right(answerString, Len(answerString) - 4)
            End If

            'Remove the trailing OK response
            If Right(answerString, 2) = "OK" Then
                answerString = Left(answerString, Len(answerString) - 2)
            End If

            m_CommPort.ClearInputBuffer()
            m_CommPort.Close()
        Catch ex As Exception
            Try
                m_CommPort.Close()
            Catch
            End Try
        End Try

        Return answerString
    End Function
    '***************************************************************
    '* Function: ReadCommPort
    '* Description:
    '*   Returns data read from the com port that was opened globally in the IdentifyModem function.
    '***************************************************************

    Private Function ReadCommPort() As String

        Dim answerString As String = ""
        Try
            While m_CommPort.Read(1) <> -1
                answerString = answerString & Chr(m_CommPort.InputStream(0))
            End While
        Catch ex As Exception
        End Try
        Return answerString
    End Function

End Module
