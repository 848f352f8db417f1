''' <summary>
''' Quick benchmark for any routine
''' </summary>
Friend Module modBenchMark
    Public Enum BenchmarkModes
        DontShow
        Console
        MessageBox
    End Enum

    Public Delegate Sub BenchmarkDelegate()

    ''' <summary>
    ''' Times one call of routine by subtracting Now before the call from Now after it, so the
    ''' result is wall-clock time at the system clock's resolution.
    ''' </summary>
    Public Function BenchmarkIt(ByVal routine As BenchmarkDelegate, _
                                ByVal mode As BenchmarkModes, _
                                Optional ByVal msg As String = Nothing) _
                        As TimeSpan

        Dim t0 As DateTime
        Dim t1 As TimeSpan

        t0 = Now
        ' Execute the code
        routine.Invoke()
        t1 = Now.Subtract(t0)

        ' Show results
        If mode = BenchmarkModes.DontShow Then Return t1
        If msg Is Nothing OrElse msg.Length = 0 Then
            msg = routine.Method.Name
        End If
        ' A message without a {0} placeholder gets one appended. For example, Load becomes Load:
        ' {0} secs, which shows as Load: 00:00:01.5000000 secs for 1.5 seconds.
        If msg.IndexOf("{0}") < 0 Then
            msg += ": {0} secs"
        End If
        If mode = BenchmarkModes.Console Then
            Console.WriteLine(msg, t1)
        ElseIf mode = BenchmarkModes.MessageBox Then
            MessageBox.Show(String.Format(msg, t1))
        End If

        ' Return the value, just in case
        Return t1

    End Function

End Module
