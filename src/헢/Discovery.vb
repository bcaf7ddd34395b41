' Lists the serial ports that answer like a modem, with vendor, product and IMEI for each port
' that does. Load starts DiscoveryWorker, whose DoWork launches ScanThread and then polls until
' that thread ends, aborting it once Close has requested cancellation. ScanThread probes the ports
' in parallel. Each probe opens a GsmModem on its port, sends a command, checks the reply and
' builds a ListViewItem. It adds that item unless cancellation is pending. Every control update
' goes through InvokeControl because the probes run off the UI thread.
Namespace 헢
Public Class Discovery
    Inherits Form

    ''' <summary>
    ''' Kept as a field so the polling loop in DoWork can watch the thread and abort it.
    ''' </summary>
    Dim ScanThread As Threading.Thread

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' CancelAsync only sets CancellationPending, which both the probe loop and DoWork's
        ' polling loop check.
        DiscoveryWorker.CancelAsync()
        Me.Close()
    End Sub

    Private Sub Discovery_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Scanning starts as soon as the form loads, with no user action.
        DiscoveryWorker.RunWorkerAsync()
    End Sub

    Private Sub DiscoveryWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles DiscoveryWorker.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        ' The scan runs on its own thread so that DoWork stays free to poll for cancellation and
        ' abort it.
        ScanThread = New Threading.Thread(Sub()

                                              '(비동기 실행) SMS Modem 정보 조회
                                              Common.WriteLog(ResourceStrings.헽현())

                                              ' Passing False for useUserOverride keeps title
                                              ' casing independent of the user's regional
                                              ' overrides.
                                              Dim culture As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(ResourceStrings.헽혣(), False)
                                              Dim textInfo As System.Globalization.TextInfo = culture.TextInfo

                                              Dim portNames As String() = System.IO.Ports.SerialPort.GetPortNames()

                                              ' Ports are sorted by the number left after removing
                                              ' a prefix from each name. A name whose remainder is
                                              ' not a number (/dev/ttyS0) counts as 0.
                                              Parallel.ForEach(portNames.OrderBy(Function(x) Val(x.Replace(ResourceStrings.형헁(), String.Empty))).ToList, Sub(portName, loopState)

                                                                   ' After Close no further port is probed.
                                                                   If worker.CancellationPending Then loopState.Stop() : Return

                                                                   ' The port name is the first column, and the probe
                                                                   ' result is added as a subitem below.
                                                                   Dim item As ListViewItem = New ListViewItem(portName)

                                                                   ' Probes run concurrently, so the status shows
                                                                   ' whichever port last set it.
                                                                   InvokeControl(Me.txtStatus, New MethodInvoker(
                                                                      Sub()
                                                                          Me.txtStatus.Text = ResourceStrings.형헒() + portName
                                                                      End Sub))

                                                                   Dim modem As GsmModem = New GsmModem(portName, ResourceStrings.혜(), ResourceStrings.혜(), 500, Nothing)

                                                                   Try
                                                                       modem.GSMPort.Open()

                                                                       If modem.GSMPort.IsOpen Then
                                                                           ' Only a reply containing the expected marker leads
                                                                           ' to the three queries, each of which is given the
                                                                           ' same timeout argument as this command.
                                                                           If CStr(modem.SendCommand(ResourceStrings.헵헡() & modem.LineEnd, 5)).Contains(ResourceStrings.햶()) Then
                                                                               Dim vendor As String = textInfo.ToTitleCase(CStr(modem.QueryValue(ResourceStrings.헵혨(), 1, -1, 5)))
                                                                               Dim product = modem.QueryValue(ResourceStrings.헵혂(), 1, -1, 5)
                                                                               Dim imei = modem.QueryValue(ResourceStrings.헵혔(), 1, -1, 5)
                                                                               item.SubItems.Add(vendor & ResourceStrings.헊혧() & product & ResourceStrings.형헱() & imei & ResourceStrings.햷())
                                                                           Else
                                                                               ' Red marks a port that opened but gave an
                                                                               ' unexpected reply.
                                                                               item.ForeColor = Color.Red
                                                                               item.SubItems.Add(ResourceStrings.형헚())
                                                                           End If

                                                                           modem.GSMPort.Close()
                                                                           modem.Dispose()
                                                                       Else
                                                                           ' Red marks a port that did not report itself open
                                                                           ' after Open.
                                                                           item.ForeColor = Color.Red
                                                                           item.SubItems.Add(ResourceStrings.형혏())
                                                                       End If

                                                                   Catch ex As Exception
                                                                       ' Any exception while opening or querying ends here:
                                                                       ' the port is closed, the modem disposed and the
                                                                       ' item marked red with its own message.
                                                                       modem.GSMPort.Close()
                                                                       modem.Dispose()
                                                                       item.ForeColor = Color.Red
                                                                       item.SubItems.Add(ResourceStrings.형헯())
                                                                   End Try

                                                                   ' A second check, so a probe that was already
                                                                   ' running when Close came does not add to a closing
                                                                   ' form.
                                                                   If worker.CancellationPending Then Return
                                                                   InvokeControl(Me.listDisovery, New MethodInvoker(
                                                                      Sub()
                                                                          Me.listDisovery.Items.Add(item)
                                                                          ' Probes finish in any order, so the list is
                                                                          ' re-sorted after every add to keep it ordered.
                                                                          Me.listDisovery.Sort()
                                                                      End Sub))
                                                               End Sub)

                                              ' This is reached only after Parallel.ForEach
                                              ' returns, when every probe is done or the loop has
                                              ' been stopped.
                                              InvokeControl(Me.txtStatus, New MethodInvoker(
                                                    Sub()
                                                        Me.txtStatus.Text = ResourceStrings.헽혩()
                                                    End Sub))


                                              Common.WriteLog(ResourceStrings.헽헩())
                                          End Sub)

        ScanThread.Start()


        ' DoWork waits here until ScanThread finishes, spinning briefly between checks so that a
        ' cancel request is seen quickly.
        Do While (ScanThread.IsAlive = True)

            If worker.CancellationPending = True Then

                ' Aborting ends the scan thread, and e.Cancel marks the worker's run as cancelled.
                ScanThread.Abort()
                e.Cancel = True

                Common.WriteLog(ResourceStrings.헽혧())

            End If

            Threading.Thread.SpinWait(1)
        Loop

    End Sub
End Class

End Namespace
