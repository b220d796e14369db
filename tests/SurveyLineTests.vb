' Functions1's survey-line rules and Point3D's rotation.
Imports LorriVio

Public Class SurveyLineTests
    <Fact>
    Public Sub TimeConvGivesTenthsOfSecondsAndFlagsBadTimes()
        ' Tenths of a second since midnight, with the rest of the fraction cut off: 12*36000 +
        ' 34*600 + 56*10 + 7 = 452967, with or without colons.
        Assert.Equal("452967", Functions1.TimeConv("12:34:56.78"))
        Assert.Equal("452967", Functions1.TimeConv("123456.7"))
        ' 24:00:00 gives 0, sixty minutes gives -1, and a non-numeric time gives -111.
        Assert.Equal("0", Functions1.TimeConv("240000.0"))
        Assert.Equal("-1", Functions1.TimeConv("126000.0"))
        Assert.Equal("-111", Functions1.TimeConv("12h34"))
        Assert.True(Functions1.ValidTimeStamp("12:34:56"))
        Assert.False(Functions1.ValidTimeStamp("1234:56"))
    End Sub

    <Fact>
    Public Sub MergeLinesCopiesTheMagLayoutOrAppendsColumns()
        ' gSEPARATOR and gOUTPUTFormat are shared fields, so each test sets the ones it reads.
        Functions1.gSEPARATOR = ","c
        Functions1.gOUTPUTFormat = "COPY"
        ' COPY keeps the first line's layout: the positions written into the 00.0000 fields get
        ' four decimals, so 45.123456 becomes 45.1235.
        Dim merged = Functions1.MergeLines("120000.0,00.0000,00.0000,48250.31", "120000.0,45.123456,75.654321", 1, 1, 2, 2, True, ",")
        Assert.Equal("120000.0,45.1235,75.6543,48250.31,", merged)
        Dim appended = Functions1.MergeLines("120000.0,48250.31", "120000.0,45.1,75.6", 0, 1, 1, 2, False, ",")
        Assert.Equal("120000.0,48250.31,000045.1,00075.60", appended)
    End Sub

    <Fact>
    Public Sub GenerateFormatBuildsPaddedAndUnpaddedMasks()
        Functions1.GenerateFORMAT(3, 2, True)
        Assert.Equal("000.00", Functions1.gOUTPUTFormat)
        ' The 000.00 mask pads to three integer digits and rounds to two decimals.
        Assert.Equal("012.35", Functions1.TakeFormat(12.345, "x"))
        Functions1.GenerateFORMAT(3, 0, False)
        Assert.Equal("COPY", Functions1.gOUTPUTFormat)
        Functions1.gOUTPUTFormat = ""
        ' With an empty format the value comes back as given, whatever mask is passed.
        Assert.Equal("12.3456", Functions1.TakeFormat("12.3456", "0.0"))
    End Sub

    <Fact>
    Public Sub Point3DRotatesAboutEachAxis()
        ' Angles are in degrees: a quarter turn about Z takes X to Y, about X takes Y to Z, and
        ' about Y takes X to -Z; results are compared to 9 decimals.
        Dim p = New Point3D(1, 0, 0).RotateZ(90)
        Assert.Equal(0, p.X, 9)
        Assert.Equal(1, p.Y, 9)
        Dim q = New Point3D(0, 1, 0).RotateX(90)
        Assert.Equal(1, q.Z, 9)
        Dim r = New Point3D(1, 0, 0).RotateY(90)
        Assert.Equal(-1, r.Z, 9)
    End Sub
End Class
