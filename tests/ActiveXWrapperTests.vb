' The C# wrappers hand a control event on to the wrapper's own event with its arguments.
Public Class ActiveXWrapperTests
    <Fact>
    Public Sub OscilloscopeMulticasterRaisesTheWrapperMouseEventByRef()
        Dim ax As New AxOscilloscope2D.AxOscilloscope()
        Dim got As AxOscilloscope2D.__Oscilloscope_MouseDownEvent = Nothing
        AddHandler ax.MouseDownEvent, Sub(s, e)
                                          got = e
                                          e.x = 99
                                      End Sub
        ' x is handed on by reference: the handler sets e.x to 99 and the last assertion expects
        ' 99 back in x, so the start value only has to differ from 99.
        Dim x As Single = 1440, y As Single = 20
        Dim mc As New AxOscilloscope2D.AxOscilloscopeEventMulticaster(ax)
        ' The arguments are expected in order, with the second (6) arriving as shift and the
        ' fourth (20) as y.
        mc.MouseDown(1, 6, x, y)
        Assert.Equal(CShort(6), got.shift)
        Assert.Equal(20.0F, got.y)
        Assert.Equal(99.0F, x)
    End Sub

    <Fact>
    Public Sub ZipMulticasterRaisesStatisticsAndReturnsAbort()
        Dim zl As New AxObreRa.AxZalraLin()
        ' Starts at -1 so that a Statistics handler that never runs fails the 42.5 check.
        Dim percent As Single = -1
        AddHandler zl.Statistics, Sub(s, e) percent = e.totalPercent
        AddHandler zl.ProcessMessages, Sub(s, e) e.pAbort = True
        Dim zm As New AxObreRa.AxZalraLinEventMulticaster(zl)
        zm.Statistics(42.5, 10, 100, 7)
        ' abort goes in False, so the final assertion passes only if the handler's e.pAbort = True
        ' comes back through the argument.
        Dim abort As Boolean = False
        zm.ProcessMessages(abort)
        Assert.Equal(42.5F, percent)
        Assert.True(abort)
    End Sub
End Class
