Imports System.Globalization
Imports System.Threading

Public Class FileSizeTests

    <Fact>
    Public Sub SizesTakeTheLargestUnitBelowThemWithAtMostTwoDecimals()
        ' Invariant culture fixes the decimal separator as a point, so expected texts such as "1.5
        ' Kb" and "1.23 Gb" hold on any machine.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim Converter As New filesize.filesize()
        Assert.Equal("1023 bytes", Converter.roundObjectSize(1023))
        Assert.Equal("1.5 Kb", Converter.roundObjectSize(1536))
        Assert.Equal("5 Mb", Converter.roundObjectSize(5 * 1024 ^ 2))
        Assert.Equal("1.23 Gb", Converter.roundObjectSize(1.234 * 1024 ^ 3))
        ' Gb is the largest unit expected: 2048 Gb stays in Gb instead of moving to a larger unit.
        Assert.Equal("2048 Gb", Converter.roundObjectSize(2048 * 1024 ^ 3))
    End Sub

End Class
