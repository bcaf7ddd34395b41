' Drives a GSM modem over a serial port with text commands, keeping per-port locks through
' DeviceManager and logging through Common. Connect opens the port, checks that the modem answers
' and applies the PIN. SendCommand, QueryValue and ReadResponse are the shared read loops the
' other methods build on; each collects reply lines until it sees a success or error marker or
' reaches a time limit. SendMessage turns the text into big-endian UTF-16 hex, builds PDU headers
' with BuildHeader, EncodeAddress and EncodeNumber, and splits long bodies into numbered parts.
' ReadTimeout is shared state: SetTimeoutSeconds changes it, and RestoreTimeout undoes it at the
' start of every SendCommand.
Imports System.Globalization
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports App

Namespace 헢
''' <summary>
''' Each instance owns one SerialPort, which Disconnect and Dispose both close and dispose.
''' </summary>
Public Class GsmModem
	Implements IDisposable
	Public WithEvents GSMPort As SerialPort
	Private reservedText As String = String.Empty
	Public Const DefaultLimit As Integer = 10
	Private pinCode As String
	Private serviceCenter As String
	Public Quality As String
	Public Vendor As String
	''' <summary>
	''' Message storage name sent after 헵혎 before reading or sending. The constructor's
	''' messageStorage argument or ReadDeviceInfo's vendor check can replace it.
	''' </summary>
	Public Storage As String = ResourceStrings.햴혆
	Public Model As String
	Public Revision As String
	Public Serial As String
	Public Extra As String
	Public ErrorRate As String
	Public Registration As String
	Public PinRequired As Boolean
	Public ComPortName As String
	''' <summary>
	''' Appended to each command string. GSMPort.NewLine is copied from it only in the constructor,
	''' so a later change here does not alter how WriteLine and ReadLine split lines.
	''' </summary>
	Public LineEnd As Char = ControlChars.Cr
	''' <summary>
	''' SendMessage sets this to the single PDU, or to all parts each followed by 허혨 when the body
	''' is split.
	''' </summary>
	Public LastPdu As String = ResourceStrings.혜
	''' <summary>
	''' Holds the text after 헵헋 in the reply to the first or only part of the last message sent.
	''' </summary>
	Public LastReference As String = ResourceStrings.혜
	Public ReadOnly Property SmsCenter As String
		Get
			Return serviceCenter
		End Get
	End Property
	''' <summary>
	''' Counts failed exchanges since the last ResetErrors. IncrementErrors raises it, and
	''' SendCommand's and ReadResponse's exception paths call IncrementErrors.
	''' </summary>
	Private failureCount As Integer = 0
	''' <summary>
	''' ReadTimeout in milliseconds that RestoreTimeout writes back to the port.
	''' </summary>
	Private savedTimeout As Integer = 0
	Public ReadOnly Property ErrorCount() As Integer
		Get
			Return failureCount
		End Get
	End Property
	''' <summary>
	''' Once the count reaches five, each further call logs again and repeats AddLock with True.
	''' Only ResetErrors brings the count back below the threshold.
	''' </summary>
	Private Sub IncrementErrors()
		failureCount += 1
		If failureCount >= 5 Then
			Common.WriteLog(ResourceStrings.헵헴 & ComPortName & ResourceStrings.헵햷)
			DeviceManager.AddLock(ComPortName, True, 0)
		End If
	End Sub

	Public Sub ResetErrors()
		failureCount = 0
	End Sub
	''' <summary>
	''' The line settings are fixed; only the port name and read timeout vary. A readTimeout of 0
	''' means the 10000 ms default, and that default is also stored as savedTimeout.
	''' </summary>
	Public Sub New(ByVal portName As String, ByVal pin As String, ByVal smscNumber As String, Optional ByVal readTimeout As Integer = 0, Optional ByVal messageStorage As String = Nothing)
		pinCode = pin
		serviceCenter = smscNumber
		GSMPort = New SerialPort()
		With GSMPort
			.PortName = portName
			.BaudRate = 115200
			.Parity = Parity.None
			.DataBits = 8
			.StopBits = StopBits.One
			.Handshake = Handshake.RequestToSend
			.DtrEnable = True
			.RtsEnable = True
			.NewLine = LineEnd
			.ReadTimeout = If(readTimeout = 0, 10000, readTimeout)
			savedTimeout = If(readTimeout = 0, 10000, readTimeout)
			ComPortName = portName
		End With
		' VB string comparison treats Nothing as an empty string, so both Nothing and an empty
		' messageStorage keep the default Storage.
		If messageStorage <> Nothing Then
			Storage = messageStorage
		End If
	End Sub
	''' <summary>
	''' Stores the current ReadTimeout before replacing it, so n = 1 sets 1000 ms until
	''' RestoreTimeout runs. SendCommand calls RestoreTimeout first, so the short value only holds
	''' for raw reads and for QueryValue.
	''' </summary>
	Private Sub SetTimeoutSeconds(ByVal n As Integer)
		savedTimeout = GSMPort.ReadTimeout
		GSMPort.ReadTimeout = n * 1000
	End Sub
	Private Sub RestoreTimeout()
		GSMPort.ReadTimeout = savedTimeout
	End Sub

	''' <summary>
	''' Has no body; Dispose detaches it from DataReceived.
	''' </summary>
	Private Sub OnDataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
	End Sub

	''' <summary>
	''' Appends a timestamped line to a per-port file under the common application data folder. It
	''' does nothing when the port is closed or the value is Nothing or 혜.
	''' </summary>
	Public Sub WriteErrorLog(ByVal ErrorValue As String)
		' Any failure below, such as file access, is skipped silently rather than raised to the
		' caller.
		On Error Resume Next
		If GSMPort.IsOpen = False Then Exit Sub
		Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & ResourceStrings.헵헔 & GSMPort.PortName
		If ErrorValue Is Nothing Or ErrorValue = ResourceStrings.혜 Then Exit Sub

		If Not File.Exists(path) Then
			' Create returns an open stream, so it is disposed at once to free the file for
			' AppendText.
			File.Create(path).Dispose()
			Common.WriteLog(ResourceStrings.햴혋)
		End If

		Using sw As StreamWriter = File.AppendText(path)
			sw.WriteLine(ResourceStrings.헵헢, DateTime.Now.ToLongTimeString, DateTime.Now.ToLongDateString, ErrorValue)
		End Using
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Call Dispose(True)
	End Sub

	''' <summary>
	''' The handler is removed only on the disposing path. The port is then closed if open and
	''' disposed whenever it exists.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			RemoveHandler GSMPort.DataReceived, AddressOf OnDataReceived
		End If

		If GSMPort IsNot Nothing Then
			If GSMPort.IsOpen Then
				GSMPort.Close()
			End If
			GSMPort.Dispose()
		End If
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Queries the PIN state with 햻헽 and sends 헵헇 plus the PIN only when the reply contains 햻햴 and
	''' a non-empty PIN was given. A reply without 햶 to the PIN locks the port with True.
	''' </summary>
	Private Sub ApplyPin(ByVal newvalue As String)
		If GSMPort.IsOpen Then
			Dim output As String = Me.SendCommand(ResourceStrings.햻헽 & LineEnd, 5)
			If output.Contains(ResourceStrings.햻햴) And newvalue IsNot Nothing And newvalue <> ResourceStrings.혜 AndAlso newvalue.Length > 0 Then
				output = Me.SendCommand(ResourceStrings.헵헇 & newvalue & LineEnd, 5)
				If Not output.Contains(ResourceStrings.햶) Then
					DeviceManager.AddLock(ComPortName, True, 0)
					Common.WriteLog(ResourceStrings.헵혤 & ComPortName & ResourceStrings.헵혟)
				End If
			End If
			' output is either the state reply or the PIN reply, whichever came last. Containing
			' 햻헊 locks the port with True in both cases.
			If output.Contains(ResourceStrings.햻헊) Then
				DeviceManager.AddLock(ComPortName, True, 0)
				Common.WriteLog(ResourceStrings.헵헆 & ComPortName & ResourceStrings.헵햽)
			End If
		End If
	End Sub
	''' <summary>
	''' Returns a boxed Boolean. It is False when sendScreen is set and the port is locked, when the
	''' port is already open, when Open fails, or when the modem does not answer with 햶.
	''' </summary>
	Public Function Connect(Optional ByVal sendScreen As Boolean = True) As Object
		If sendScreen = True And DeviceManager.IsLocked(ComPortName) = True Then Return False
		If Not GSMPort.IsOpen Then
			Try
				GSMPort.Open()
				If Not GSMPort.IsOpen Then
					Return False
				End If
				' Holds a lock with False while the handshake runs. It is removed on success and
				' in the Catch.
				DeviceManager.AddLock(ComPortName, False, 0)
				Dim reply As String = SendCommand(ResourceStrings.헵헡 & LineEnd, 5)
				If Not reply.Contains(ResourceStrings.햶) Then
					Common.WriteLog(ResourceStrings.헵협 & ComPortName)
					Return False
				End If
				SendCommand(ResourceStrings.헵헎 & LineEnd, 5)
				ApplyPin(pinCode)
				DeviceManager.RemoveLock(ComPortName, False)
				Return True
			Catch ex As Exception
				Common.WriteLog(ResourceStrings.헵헓 & ComPortName)
				DeviceManager.RemoveLock(ComPortName, False)
				Return False
			End Try
		Else
			Return False
		End If
	End Function
	''' <summary>
	''' Shortens the read timeout to one second before closing, removes the lock, and disposes the
	''' port. It returns False when the port was not open or closing threw.
	''' </summary>
	Public Function Disconnect() As Object
		SetTimeoutSeconds(1)
		Try
			If GSMPort.IsOpen Then
				DeviceManager.RemoveLock(ComPortName, False)
				GSMPort.Close()
				GSMPort.Dispose()
				Return True
			End If
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵혲 & ComPortName & ResourceStrings.헵헦 & ex.Message)
		End Try
		Return False
	End Function

	''' <summary>
	''' Cuts value into consecutive pieces of partSize characters, with the last piece holding the
	''' rest. For example, 600 characters with partSize 268 give Ceiling(2.24) = 3 pieces of 268,
	''' 268 and 64. The sequence is lazy, so each enumeration recomputes the substrings.
	''' </summary>
	Public Function SplitText(ByVal value As String, ByVal partSize As Integer) As IEnumerable(Of String)
		If String.IsNullOrEmpty(value) Then
			Throw New ArgumentNullException(ResourceStrings.헵헤)
		End If

		If partSize <= 0 Then
			Throw New ArgumentException(ResourceStrings.헵헃)
		End If

		Return Enumerable.Range(0, CInt(Math.Ceiling(value.Length / partSize))).Select(Function(i) value.Substring(i * partSize, If((value.Length - (i * partSize)) >= partSize, partSize, Math.Abs((value.Length - (i * partSize))))))
	End Function

	''' <summary>
	''' Returns a Dictionary keyed by message index, holding the text of the following line. It is
	''' empty when the port is closed. ms is sent after 헵혱, and extraStorage replaces Storage for
	''' this call only.
	''' </summary>
	Public Function ReadMessages(Optional ByVal ms As Integer = 4, Optional ByVal extraStorage As String = Nothing) As Object
		Dim messages As New Dictionary(Of Integer, String)
		Dim contents As String = ResourceStrings.혜
		If Not GSMPort.IsOpen Then Return messages

		Try
			SendCommand(ResourceStrings.헵혛 & LineEnd, 5)
			If extraStorage IsNot Nothing Then
				SendCommand(ResourceStrings.헵혎 & extraStorage & LineEnd, 5)
			Else
				SendCommand(ResourceStrings.헵혎 & Storage & LineEnd, 5)
			End If
			SendCommand(ResourceStrings.헵혙 & LineEnd, 5)
			contents = SendCommand(ResourceStrings.헵혱 & ms & LineEnd, 5)
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵헼 & ComPortName)
			Common.WriteLog(DescribeError(contents))
			IncrementErrors()
		End Try

		Try
			' Each line containing 헵헖 is a header. Its first comma field, once 헵헖 is removed,
			' becomes the key. The next line is the body and is skipped by i += 1.
			Dim lines() As String = contents.Split(ControlChars.Cr)
			For i As Integer = 0 To lines.Length - 1
				Dim line As String = lines(i)
				If line.Contains(ResourceStrings.헵헖) Then
					Dim x() As String = line.Replace(ResourceStrings.헵헖, ResourceStrings.혜).Split(","c)
					Dim body As String = lines(i + 1)
					' A duplicate index, a non-numeric first field, or a header on the last line
					' throws here and ends parsing. The entries gathered so far are still
					' returned.
					messages.Add(CInt(x(0).Trim), body.Trim)
					i += 1
				End If
			Next
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵헷 & ComPortName)
			Common.WriteLog(ex.Message)
		End Try

		Return messages
	End Function

	''' <summary>
	''' True only means the command was written while the port was open. The reply from SendCommand
	''' is not inspected.
	''' </summary>
	Public Function SendIndexedCommand(ByVal n As Integer) As Object
		If Not GSMPort.IsOpen Then Return False
		Try
			SendCommand(ResourceStrings.헵헁 & n & LineEnd, 5)
			Return True
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵헒 & ComPortName)
			Return False
		End Try
	End Function
	''' <summary>
	''' Returns a boxed Boolean, True when the reply to the last part contains 햶. Before writing, it
	''' checks the number with Common.IsValidNumber, holds a lock with False and normalizes the
	''' number.
	''' </summary>
	Public Function SendMessage(ByVal number As String, ByVal retStr As String, Optional ByVal hasSubject As Boolean = False, Optional ByVal hasReceipt As Boolean = False) As Object
		Dim msg As String = ResourceStrings.혜
		Dim pduLength As String = ResourceStrings.혜
		Dim header As String = ResourceStrings.혜
		Dim partHeader As String = ResourceStrings.혜
		Dim contents As String = ResourceStrings.혜
		LastPdu = ResourceStrings.혜
		If 혛.햹혫 = True Then 혛.헽(ResourceStrings.헵헱) : Return False
		If 혛.햹헸 = False Then
			retStr = retStr & ResourceStrings.혬혫
		End If
		msg = ToHex(retStr)
		If Not GSMPort.IsOpen Then
			Common.WriteLog(ResourceStrings.헵헚 & ComPortName)
			Return False
		End If

		If Common.IsValidNumber(number) = False Then
			Common.WriteLog(ResourceStrings.헵혏 & number & ResourceStrings.햷)
			Return False
		End If

		DeviceManager.AddLock(ComPortName, False, 0)
		number = Common.NormalizeNumber(number)
		Try
			' Two raw lines are written before the storage and mode commands; ResetModem uses the
			' same pair.
			GSMPort.WriteLine(ResourceStrings.헵헯)
			GSMPort.WriteLine(ResourceStrings.허혨)
			SendCommand(ResourceStrings.헵혎 & Storage & LineEnd, 5)
			SendCommand(ResourceStrings.헵헌 & LineEnd, 5)
			SendCommand(ResourceStrings.헵혛 & LineEnd, 5)
			Thread.Sleep(100)

			' msg holds two hex digits per byte, so halving it counts octets. A body over 140
			' octets takes the multi-part path.
			If msg.ToString.Length / 2 > 140 Then
				If hasReceipt Then
					header = BuildHeader(number, True, hasSubject, True)
					partHeader = BuildHeader(number, True, hasSubject, False)
				Else
					' Without a receipt, header and partHeader are the same string, so every part
					' carries identical flags.
					header = BuildHeader(number, True, hasSubject, hasReceipt)
					partHeader = header
				End If

				Dim c As Integer = 1
				' 268 hex digits are 134 octets, or 67 UTF-16 units per part before the per-part
				' header is added.
				Dim parts As IEnumerable(Of String) = SplitText(msg, 268)
				For Each x In parts
					' Builds 헵혧 followed by the total part count and this part's 1-based number,
					' each as two hex digits. Three parts give counts 03 with numbers 01, 02 and
					' 03.
					Dim concatHeader As String = ResourceStrings.헵혧 & Right(ResourceStrings.햴혛 & Hex(Linq.Enumerable.Count(parts)), 2) & Right(ResourceStrings.햴혛 & Hex(c), 2)
					' Hex digits times four bits divided by eight gives octets. A concatHeader
					' plus part totaling 280 characters gives 140, written as 8C.
					Dim partLength As String = Right(ResourceStrings.햴혛 & Hex((Len(concatHeader & x) * 4) / 8), 2)

					' The length sent with 헵현 is the PDU's hex length minus 2, halved to octets.
					' When a service center number is set, 7 more octets are subtracted: 60
					' characters give (60 − 2) / 2 − 7 = 22.
					If serviceCenter IsNot Nothing AndAlso serviceCenter.ToString.Length > 0 Then
						pduLength = ((Len((header & partLength & concatHeader & x)) - 2) / 2) - 7
					Else
						pduLength = ((Len((header & partLength & concatHeader & x)) - 2) / 2)
					End If

					' Discards any pending input so that ReadResponse only sees the reply to this
					' part.
					GSMPort.ReadExisting()
					GSMPort.Write(ResourceStrings.헵현 & pduLength & LineEnd)
					Thread.Sleep(100)
					' Only the first part uses header. When hasReceipt is set, header asks for a
					' receipt and partHeader does not, so only the first part requests one.
					If c = 1 Then
						GSMPort.WriteLine(header & partLength & concatHeader & x & ResourceStrings.헵헯)
						LastPdu &= header & partLength & concatHeader & x & ResourceStrings.허혨
					Else
						GSMPort.WriteLine(partHeader & partLength & concatHeader & x & ResourceStrings.헵헯)
						LastPdu &= partHeader & partLength & concatHeader & x & ResourceStrings.허혨
					End If

					c += 1

					' The reply to each part overwrites contents. c is already incremented, so c =
					' 2 marks the first part as the source of LastReference.
					contents = ReadResponse(8)
					If c = 2 Then LastReference = ParseReference(contents)
				Next

				' Only the reply to the final part decides success. Earlier parts' replies are not
				' checked.
				If contents.Contains(ResourceStrings.햶) Then Exit Try
				Common.WriteLog(ResourceStrings.헵혣 & number & ResourceStrings.헵헩 & ComPortName)
				Common.WriteLog(DescribeError(contents))
				IncrementErrors()
				Return False
			Else
				header = BuildHeader(number, False, hasSubject, hasReceipt)
				' Octet count of the body as two hex digits; a 40-character hex body gives 14.
				Dim bodyLength = Right(ResourceStrings.햴혛 & Hex(Len(msg) / 2), 2)

				If serviceCenter IsNot Nothing AndAlso serviceCenter.ToString.Length > 0 Then
					pduLength = ((Len((header & bodyLength & msg)) - 2) / 2) - 7
				Else
					pduLength = ((Len((header & bodyLength & msg)) - 2) / 2)
				End If

				GSMPort.ReadExisting()
				GSMPort.Write(ResourceStrings.헵현 & pduLength & LineEnd)
				Thread.Sleep(100)
				GSMPort.WriteLine(header & bodyLength & msg & ResourceStrings.헵헯)
				LastPdu = header & bodyLength & msg

				contents = ReadResponse(8)
				LastReference = ParseReference(contents)

				If contents.Contains(ResourceStrings.햶) Then Exit Try
				Common.WriteLog(ResourceStrings.헵혣 & number & ResourceStrings.헵헩 & ComPortName)
				Common.WriteLog(DescribeError(contents))
				IncrementErrors()
				Return False
			End If
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵혩 & ComPortName & ResourceStrings.헵헙 & ex.Message)
			Return False
		End Try
		Return True
	End Function
	''' <summary>
	''' Returns Nothing for a reply containing 햶, otherwise a message for the first group of markers
	''' found, checked in the order written. The first group also locks the port with False.
	''' </summary>
	Public Function DescribeError(ByVal input As String) As Object
		If input.Contains(ResourceStrings.햶) Then Return Nothing
		If input.Contains(ResourceStrings.헵헬) Or input.Contains(ResourceStrings.헵헲) Then
			DeviceManager.AddLock(ComPortName, False, 0)
			Return ResourceStrings.헵헛
		ElseIf input.Contains(ResourceStrings.햻햴) Or input.Contains(ResourceStrings.헵헻) Or input.Contains(ResourceStrings.헵혐) Then
			Return ResourceStrings.헵혅
		ElseIf input.Contains(ResourceStrings.햻헊) Or input.Contains(ResourceStrings.헵헜) Then
			Return ResourceStrings.헵혒
		ElseIf input.Contains(ResourceStrings.헵헄) Or input.Contains(ResourceStrings.헵헨) Then
			Return ResourceStrings.헵혰
		ElseIf input.Contains(ResourceStrings.헵혦) Or input.Contains(ResourceStrings.헵혪) Then
			Return ResourceStrings.헵헰
		ElseIf input.Contains(ResourceStrings.헵헥) Or input.Contains(ResourceStrings.헵혆) Then
			Return ResourceStrings.헵헀
		ElseIf input.Contains(ResourceStrings.헵혁) Or input.Contains(ResourceStrings.헵햿) Then
			Return ResourceStrings.헵햾
		ElseIf input.Contains(ResourceStrings.헵헭) Then
			Return ResourceStrings.헵헣
		ElseIf input.Contains(ResourceStrings.헵혢) Then
			Return ResourceStrings.헵혊
		ElseIf input.Contains(ResourceStrings.헵헪) Then
			Return ResourceStrings.헵험
		ElseIf input.Contains(ResourceStrings.헵헫) Then
			Return ResourceStrings.헵헉
		ElseIf input.Contains(ResourceStrings.헵헞) Then
			Return ResourceStrings.헵혗
		Else
			' A reply that matches no group is returned after 헵혀, with 허혨 removed and trimmed.
			Return ResourceStrings.헵혀 & input.Replace(ResourceStrings.허혨, ResourceStrings.혜).Trim
		End If
	End Function

	''' <summary>
	''' Returns the trimmed remainder of the first LineEnd-separated line containing 헵헋, or 혜 when
	''' no line has it.
	''' </summary>
	Private Function ParseReference(ByVal input As String) As Object
		Dim output As String = ResourceStrings.혜
		For Each x As String In input.Split(LineEnd)
			If x.Contains(ResourceStrings.헵헋) Then
				output = x.Replace(ResourceStrings.헵헋, ResourceStrings.혜).Trim
				Exit For
			End If
		Next
		Return output
	End Function
	''' <summary>
	''' Locks the port with False, writes the same two raw lines as SendMessage, then sends 헵헑 and,
	''' 200 ms later, 햻햹.
	''' </summary>
	Public Sub ResetModem()
		DeviceManager.AddLock(ComPortName, False, 0)
		GSMPort.WriteLine(ResourceStrings.헵헯)
		GSMPort.WriteLine(ResourceStrings.허혨)
		SendCommand(ResourceStrings.헵헑 & LineEnd, 5)
		Thread.Sleep(200)
		SendCommand(ResourceStrings.햻햹 & LineEnd, 5)
	End Sub
	''' <summary>
	''' Reports through a message box only. Each failed check shows its own box and returns before
	''' the success box and before RestoreTimeout.
	''' </summary>
	Public Sub TestConnection()
		Try
			If GSMPort.IsOpen Then
				Dim reply As String = SendCommand(ResourceStrings.헵헡 & LineEnd, 5)
				If reply.Contains(ResourceStrings.햶) Then
					reply = SendCommand(ResourceStrings.햻헽 & LineEnd, 5)
					' The PIN and the later checks run only when the state reply contains 햻햴.
					' Otherwise the method goes straight to the success box.
					If reply.Contains(ResourceStrings.햻햴) Then
						reply = SendCommand(ResourceStrings.헵헇 & pinCode & LineEnd, 5)
						If reply.Contains(ResourceStrings.헩) Then
							MsgBox(ResourceStrings.헵햵, MsgBoxStyle.Critical)
							Exit Sub
						ElseIf reply.Contains(ResourceStrings.햶) Then
							SendCommand(ResourceStrings.헵혛 & LineEnd, 5)
							SendCommand(ResourceStrings.헵혙 & LineEnd, 5)
							reply = SendCommand(ResourceStrings.헵혍 & LineEnd, 5)
							If Not reply.Contains(ResourceStrings.햶) Then
								MsgBox(ResourceStrings.헵혞, MsgBoxStyle.Exclamation)
								Exit Sub
							End If
						End If
					End If
				Else
					MsgBox(ResourceStrings.헵헕, MsgBoxStyle.Critical)
					Exit Sub
				End If
			Else
				MsgBox(ResourceStrings.헵혈, MsgBoxStyle.Critical)
				Exit Sub
			End If
		Catch ex As Exception
			MsgBox(ResourceStrings.헵혯, MsgBoxStyle.Critical)
			Exit Sub
		End Try
		MsgBox(ResourceStrings.헵햺, MsgBoxStyle.Information)
		RestoreTimeout()
	End Sub
	''' <summary>
	''' Reads identity and signal fields into the public fields with a one-second read timeout,
	''' which every exit path restores. It returns False when the port is closed, the first probe
	''' lacks 햶, or a query throws.
	''' </summary>
	Public Function ReadDeviceInfo() As Boolean
		SetTimeoutSeconds(1)
		Dim textInfo As TextInfo = New CultureInfo(ResourceStrings.헽혣, False).TextInfo
		Try
			If GSMPort.IsOpen Then
				' Written raw and read with ReadExisting after 200 ms instead of through
				' SendCommand, so the short timeout set above is not reset.
				GSMPort.WriteLine(ResourceStrings.헵헡)
				Thread.Sleep(200)
				If GSMPort.ReadExisting.Contains(ResourceStrings.햶) Then
					' Each call takes the first reply line. A search of -1 keeps the whole line,
					' and 0 or 1 picks that comma field after the colon.
					Vendor = textInfo.ToTitleCase(QueryValue(ResourceStrings.헵혨, 1, -1, 5))
					Model = QueryValue(ResourceStrings.헵혂, 1, -1, 5)
					Revision = QueryValue(ResourceStrings.헵헏, 1, -1, 5)
					ErrorRate = QueryValue(ResourceStrings.헵혇, 1, 1, 5)
					Quality = QueryValue(ResourceStrings.헵혉, 1, 0, 5)
					Serial = QueryValue(ResourceStrings.헵혔, 1, -1, 5)
					' The PIN state reply is kept apart from pinCode, the configured PIN that
					' TestConnection later sends.
					Dim pinState As String = QueryValue(ResourceStrings.햻헽, 1, -1, 5)
					Registration = QueryValue(ResourceStrings.헵헂, 1, 0, 5)
					' A field equal to 햶 means no value line was found before the success marker,
					' so 헵헅 is shown instead.
					If ErrorRate = ResourceStrings.햶 Then ErrorRate = ResourceStrings.헵헅
					If Quality = ResourceStrings.햶 Then Quality = ResourceStrings.헵헅
					PinRequired = If(pinState.Contains(ResourceStrings.햻햴) = True, True, False)
					' Vendor starts from QueryValue's result, which is 혜 or 헵험 on failure rather
					' than Nothing.
					If Vendor.ToUpper.Contains(ResourceStrings.헵햼) Then
						Storage = ResourceStrings.햴헀
						LineEnd = ControlChars.Cr
					End If
				Else
					RestoreTimeout()
					Return False
				End If
			Else
				RestoreTimeout()
				Return False
			End If
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.헵혓)
			Common.WriteLog(ex.Message)
			RestoreTimeout()
			Return False
		End Try
		RestoreTimeout()
		Return True
	End Function

	''' <summary>
	''' Concatenates the service center part (EncodeNumber, or 햴혛 when none is set), a flag pair
	''' chosen by encode and hasReceipt, the encoded destination from EncodeAddress, and a suffix
	''' chosen by hasSubject.
	''' </summary>
	Private Function BuildHeader(ByVal input As String, ByVal encode As Boolean, Optional ByVal hasSubject As Boolean = False, Optional ByVal hasReceipt As Boolean = False) As Object
		Dim output As String
		If serviceCenter IsNot Nothing AndAlso serviceCenter.ToString.Length > 0 Then
			output = EncodeNumber(serviceCenter)
		Else
			output = ResourceStrings.햴혛
		End If

		If encode Then
			output = output & If(hasReceipt = False, ResourceStrings.헵혥, ResourceStrings.헵헳)
		Else
			output = output & If(hasReceipt = False, ResourceStrings.혮헢, ResourceStrings.헵혋)
		End If

		If hasSubject Then
			output = output + EncodeAddress(input) + ResourceStrings.혮헽
		Else
			output = output + EncodeAddress(input) + ResourceStrings.혮헊
		End If

		Return output
	End Function

	''' <summary>
	''' Sends command once and returns one selected value, or 혜 on failure or timeout. The reply is
	''' read line by line, skipping blanks and the echoed command.
	''' </summary>
	Public Function QueryValue(ByVal command As String, Optional ByVal code As Integer = 1, Optional ByVal search As Integer = -1, Optional ByVal timeout As Integer = 5) As Object
		Dim packet As String = ResourceStrings.혜
		Dim selectedpacket As String = ResourceStrings.혜
		' code is 1-based for callers; GetLine takes a 0-based index, so code = 1 selects the
		' first line.
		code -= 1

		Try
			GSMPort.WriteLine(command)
			Dim timestamp As Date = Now

			While True
				' ReadLine blocks for up to ReadTimeout. A TimeoutException goes to the Catch,
				' which logs it and returns 혜, so the DateDiff limit only applies while lines keep
				' arriving.
				Dim line As String = GSMPort.ReadLine()
				If line.Trim.Length > 0 AndAlso line.Trim <> command.Trim Then
					packet += line + ResourceStrings.허혨
					If line.Contains(ResourceStrings.햶) Or line.Contains(ResourceStrings.혮헝) Or line.Contains(ResourceStrings.헩) Or line.Contains(ResourceStrings.혮햻) Then Exit While
				End If

				If DateDiff(ResourceStrings.혮허, timestamp, Now) >= timeout Then Exit While
				Thread.Sleep(50)
			End While

			If packet.Contains(ResourceStrings.햶) Then
				selectedpacket = GetLine(packet, code)
				If search > -1 Then
					' Takes the text after the first colon and splits it on commas. For a selected
					' line "abc: 21,5", search 0 gives "21" and search 1 gives "5". A line with no
					' colon comes back unstripped.
					Dim x() As String = selectedpacket.Split(":"c)
					If x.Count = 1 Then Return selectedpacket
					Dim y() As String = x(1).Split(","c)
					Return If(y.Count > search, y(search).Replace(ResourceStrings.허혯, ResourceStrings.혜).Trim, selectedpacket.Replace(ResourceStrings.허혯, ResourceStrings.혜).Trim)
				End If

				Return selectedpacket.Replace(ResourceStrings.허혯, ResourceStrings.혜).Trim
			ElseIf packet.Contains(ResourceStrings.헵헄) Then
				Return ResourceStrings.헵험
			End If
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.혮햹 & command.Replace(ResourceStrings.허혨, ResourceStrings.혜).Trim & ResourceStrings.헽혱 & ex.Message & ResourceStrings.햷)
			Return ResourceStrings.혜
		End Try
		Return ResourceStrings.혜
	End Function

	''' <summary>
	''' Writes command and returns the reply lines gathered so far, each trimmed and followed by 허혨.
	''' A read timeout or port error is logged and counted by IncrementErrors, and the partial text
	''' is still returned.
	''' </summary>
	Public Function SendCommand(ByVal command As String, Optional ByVal timeout As Integer = 5) As Object
		' Resets any shortened timeout from SetTimeoutSeconds before each exchange, so the short
		' value never outlasts the next SendCommand.
		RestoreTimeout()
		Dim packet As String = ResourceStrings.혜
		Try
			GSMPort.WriteLine(command)
			Dim timestamp As Date = Now
			Dim line As String
			While True
				line = GSMPort.ReadLine().Trim
				If line.Length > 0 AndAlso line <> command.Trim Then
					packet += line + ResourceStrings.허혨
				End If

				If line.Contains(ResourceStrings.햶) Or line.Contains(ResourceStrings.혮헝) Then
					Exit While
				ElseIf line.Contains(ResourceStrings.헩) Or line.Contains(ResourceStrings.혮햻) Then
					' DescribeError can also lock the port here when the line matches its first
					' group.
					Common.WriteLog(DescribeError(line))
					Exit While
				End If

				If DateDiff(ResourceStrings.혮허, timestamp, Now) >= timeout Then
					Exit While
				End If
				Thread.Sleep(50)
			End While
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.혮헟 & ComPortName & ResourceStrings.헵헙 & command.Replace(ResourceStrings.허혨, ResourceStrings.혜).Trim & ResourceStrings.헽혱 & ex.Message.ToString.Trim & ResourceStrings.햷)
			IncrementErrors()
		End Try
		Return packet
	End Function

	''' <summary>
	''' waitSeconds is the wait limit for the DateDiff check. This loop does not filter out echo lines.
	''' </summary>
	Public Function ReadResponse(Optional ByVal waitSeconds As Integer = 8) As Object
		Dim packet As String = ResourceStrings.혜

		Try
			Dim timestamp As Date = Now
			While True
				Dim line As String = GSMPort.ReadLine()
				If line.Trim.Length > 0 Then
					packet += line + ResourceStrings.허혨
				End If

				If line.Contains(ResourceStrings.햶) Or line.Contains(ResourceStrings.혮헝) Then
					Exit While
				ElseIf line.Contains(ResourceStrings.헩) Or line.Contains(ResourceStrings.혮햻) Then
					Common.WriteLog(DescribeError(line))
					Exit While
				End If

				If DateDiff(ResourceStrings.혮허, timestamp, Now) >= waitSeconds Then
					Exit While
				End If
				Thread.Sleep(50)
			End While
		Catch ex As Exception
			Common.WriteLog(ResourceStrings.혮혬 & ComPortName & ResourceStrings.헵헙 & Command().Replace(ResourceStrings.허혨, ResourceStrings.혜).Trim & ResourceStrings.헽혱 & ex.Message.ToString.Trim & ResourceStrings.햷)
			IncrementErrors()
		End Try
		' Unlike SendCommand, lines are stored untrimmed, and only the packet as a whole is
		' trimmed.
		Return packet.Trim
	End Function

	''' <summary>
	''' Splits on Environment.NewLine and indexes directly. An index past the end throws;
	''' QueryValue's Catch turns that into 혜.
	''' </summary>
	Private Function GetLine(ByVal packet As String, Optional ByVal index As Integer = 1) As Object
		Return packet.Split(New String() {Environment.NewLine}, StringSplitOptions.None)(index)
	End Function

	''' <summary>
	''' Removes one of the prefixes 혮햴, 햴혛 or 햹험 and then switches the type to 햴헆. It then writes
	''' the remaining digit count as two hex digits, the type, and the digits swapped in pairs. For
	''' "12345" the pairs are "21" and "43", then 햴혧 followed by 5.
	''' </summary>
	Private Function EncodeAddress(ByVal number As String) As Object
		Dim i As Integer
		Dim encoded As String
		Dim Type As String = ResourceStrings.햴혎
		If (Left(number, 3) = ResourceStrings.혮햴) And (Len(number) > 3) Then
			number = Mid(number, 4)
			Type = ResourceStrings.햴헆
		End If
		If (Left(number, 2) = ResourceStrings.햴혛) And (Len(number) > 2) Then
			number = Mid(number, 3)
			Type = ResourceStrings.햴헆
		End If
		If (Left(number, 1) = ResourceStrings.햹험) And (Len(number) > 1) Then
			number = Mid(number, 2)
			Type = ResourceStrings.햴헆
		End If
		encoded = Right(ResourceStrings.햴혛 & Hex(Len(number)), 2)
		encoded = encoded & Type
		For i = 1 To Len(number) Step 2
			encoded = encoded & Mid(number & ResourceStrings.햴혧, i + 1, 1)
			encoded = encoded & Mid(number & ResourceStrings.햴혧, i, 1)
		Next i
		Return encoded
	End Function

	''' <summary>
	''' Validates and normalizes the number first and returns 햴혛 when it is invalid. It uses the
	''' same prefix rules and digit swapping as EncodeAddress, but starts with 혮혮 instead of a
	''' computed length.
	''' </summary>
	Private Function EncodeNumber(ByVal number As String) As Object
		Dim i As Integer
		If Common.IsValidNumber(number) = False Then
			Common.WriteLog(ResourceStrings.혮헵)
			Return ResourceStrings.햴혛
		End If

		number = Common.NormalizeNumber(number)
		Dim encoded As String
		Dim Type As String = ResourceStrings.햴혎
		If (Left(number, 3) = ResourceStrings.혮햴) And (Len(number) > 3) Then
			number = Mid(number, 4)
			Type = ResourceStrings.햴헆
		End If
		If (Left(number, 2) = ResourceStrings.햴혛) And (Len(number) > 2) Then
			number = Mid(number, 3)
			Type = ResourceStrings.햴헆
		End If
		If (Left(number, 1) = ResourceStrings.햹험) And (Len(number) > 1) Then
			number = Mid(number, 2)
			Type = ResourceStrings.햴헆
		End If

		encoded = ResourceStrings.혮혮
		encoded = encoded & Type

		For i = 1 To Len(number) Step 2
			encoded = encoded & Mid(number & ResourceStrings.햴혧, i + 1, 1)
			encoded = encoded & Mid(number & ResourceStrings.햴혧, i, 1)
		Next i
		Return encoded
	End Function

	''' <summary>
	''' Each character becomes two big-endian UTF-16 bytes, written as hex by BitConverter.ToString,
	''' with 헟헾 removed from the result.
	''' </summary>
	Private Function ToHex(ByVal str As String) As Object
		Return BitConverter.ToString(System.Text.Encoding.BigEndianUnicode.GetBytes(str)).Replace(ResourceStrings.헟헾, ResourceStrings.혜)
	End Function
End Class
End Namespace
