''' <summary>The rules under the settings and add-on cars: INI access through Ini.vb and the Calc functions.</summary>
<TestFixture> Public Class RulesTests
    ''' <summary>
    ''' Section and key names match regardless of case. The lowercase write replaces RUN in place,
    ''' and exactly one RUN= line remains.
    ''' </summary>
    <Test> Public Sub PutIniCreatesAndReplacesKeysThatGetIniReadsWithoutCase()
        Dim file As String = TempName() & ".ini"
        Ini.PutIni("OPTION", "RUN", "2", file)
        Ini.PutIni("DRSS", "VER", "L3.02", file)
        Ini.PutIni("OPTION", "TIYE", "1", file)
        Ini.PutIni("option", "run", "1", file)
        Assert.AreEqual("1", Ini.GetIni("Option", "Run", "", file))
        Assert.AreEqual("1", Ini.GetIni("OPTION", "TIYE", "", file))
        Assert.AreEqual("L3.02", Ini.GetIni("DRSS", "VER", "", file))
        Assert.AreEqual(1, Array.FindAll(IO.File.ReadAllLines(file), Function(l) l.ToUpper().StartsWith("RUN=")).Length)
    End Sub

    ''' <summary>
    ''' The default comes back for a missing file, a missing section and a missing key alike.
    ''' </summary>
    <Test> Public Sub GetIniGivesTheDefaultForAMissingFileSectionOrKey()
        Dim file As String = TempName() & ".ini"
        Assert.AreEqual("d", Ini.GetIni("DRSS", "VER", "d", file))
        Ini.PutIni("DRSS", "VER", "S3.10", file)
        Assert.AreEqual("d", Ini.GetIni("CARS", "VER", "d", file))
        Assert.AreEqual("d", Ini.GetIni("DRSS", "COUNT", "d", file))
    End Sub

    ''' <summary>
    ''' A 300-character value comes back as 254 characters, the limit of the read buffer.
    ''' </summary>
    <Test> Public Sub GetIniCutsAValueToItsBuffer()
        Dim file As String = TempName() & ".ini"
        Ini.PutIni("CARS", "NAME", New String("x"c, 300), file)
        Assert.AreEqual(254, Ini.GetIni("CARS", "NAME", "", file).Length)
    End Sub

    ''' <summary>
    ''' ToRoundDown drops digits toward zero: ±1.239 → ±1.23. ToHalfAdjust rounds halves away from
    ''' zero: ±1.25 → ±1.3.
    ''' </summary>
    <Test> Public Sub RoundingTruncatesTowardZeroAndRoundsHalfAwayFromZero()
        Assert.AreEqual(1.23, Calc.ToRoundDown(1.239, 2), 0.000001)
        Assert.AreEqual(-1.23, Calc.ToRoundDown(-1.239, 2), 0.000001)
        Assert.AreEqual(1.3, Calc.ToHalfAdjust(1.25, 1), 0.000001)
        Assert.AreEqual(-1.3, Calc.ToHalfAdjust(-1.25, 1), 0.000001)
    End Sub

    ''' <summary>
    ''' Dec2Hex gives four lowercase digits and keeps only the low four: &amp;H12345 → "2345".
    ''' Hex2Dec reads such a field back.
    ''' </summary>
    <Test> Public Sub HexFieldsAreFourDigitsWide()
        Assert.AreEqual("00ff", Calc.Dec2Hex(255))
        Assert.AreEqual("2345", Calc.Dec2Hex(&H12345))
        Assert.AreEqual(255, Calc.Hex2Dec("00ff"))
    End Sub
End Class
