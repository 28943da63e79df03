Imports System.Text.RegularExpressions

''' <summary>
''' The rules that the eight generators (G90 or G91, arc or line, down or up cut) rest on, on M3
''' (pitch 0.5, outer radius 0.58) cut to one pitch in two passes.
''' </summary>
Public Class GeneratorTests

    ''' <summary>
    ''' Returns a main window set to tool type Radiotm, size M3 and a depth of one pitch (-0.5),
    ''' with Number of times to cut set to 2 and applied by Input, so each generator writes two
    ''' passes.
    ''' </summary>
    Private Function Prepared() As Form1
        Dim f = OpenMain()
        Prepare(f, f.Radiotm, "M3", "-0.5")
        Passes(f, 2)
        Return f
    End Function

    ''' <summary>
    ''' Sets both buttons of every pair, so nothing from an earlier case stays checked, then
    ''' calculates. inc picks G91, arc turns on CheckBox1 and down picks down cut.
    ''' </summary>
    Private Function Calculate(f As Form1, inc As Boolean, arc As Boolean, down As Boolean) As String()
        f.Radioinc.Checked = inc
        f.Radioabs.Checked = Not inc
        f.CheckBox1.Checked = arc
        f.Radiodcut.Checked = down
        f.Radioucut.Checked = Not down
        f.cmd_calcu.PerformClick()
        Return Lines(f)
    End Function

    ''' <summary>
    ''' The combinations are ordered inc, arc, down, with inc changing slowest, so the first four
    ''' cases are G90 and the last four G91.
    ''' </summary>
    Private Shared ReadOnly Eight As IEnumerable(Of Boolean()) =
        From inc In {False, True} From arc In {True, False} From down In {True, False} Select {inc, arc, down}

    <Fact>
    Sub EveryGeneratorReachesTheDepthEndsEachPassAtTheCentreAndRetracts()
        Dim f = Prepared()
        For Each c In Eight
            Dim program = Calculate(f, c(0), c(1), c(2))
            Dim at = Positions(program)
            Dim name = String.Join(",", c)
            ' The deepest Z over the whole path must equal the chosen depth of -0.5, within 0.001.
            Assert.True(Math.Abs(at.Min(Function(p) p(2)) + 0.5) < 0.001, name)
            ' Rapid Z moves mark the retracts; with two passes there must be exactly two.
            Dim retracts = Enumerable.Range(0, program.Length).Where(Function(i) program(i).StartsWith("G00Z")).ToList()
            Assert.True(retracts.Count = 2, name)
            For Each i In retracts
                ' Positions sums G91 words, so the retract is checked at absolute X0 Y0 and Z2.5
                ' in both modes.
                Assert.True(Math.Abs(at(i)(0)) < 0.001 AndAlso Math.Abs(at(i)(1)) < 0.001, name & " line " & i)
                Assert.True(Math.Abs(at(i)(2) - 2.5) < 0.001, name & " line " & i)
            Next
        Next
        f.Close()
    End Sub

    <Fact>
    Sub IncrementalWordsFollowTheAbsolutePath()
        Dim f = Prepared()
        ' Only the four G90 cases drive the loop; each is run again as G91 with the same arc and
        ' down choices.
        For Each c In Eight.Where(Function(x) Not x(0))
            Dim abs = Positions(Calculate(f, False, c(1), c(2)))
            Dim inc = Positions(Calculate(f, True, c(1), c(2)))
            ' Equal counts pair line i of one program with line i of the other.
            Assert.Equal(abs.Count, inc.Count)
            For i = 0 To abs.Count - 1
                For k = 0 To 2
                    Assert.True(Math.Abs(abs(i)(k) - inc(i)(k)) < 0.001, String.Join(",", c) & " line " & i)
                Next
            Next
        Next
        f.Close()
    End Sub

    <Fact>
    Sub ZeroCutRepeatsTheOuterPass()
        Dim f = Prepared()
        f.CheckBox2.Checked = True
        Dim radii = Calculate(f, False, True, True).Select(Function(l) Regex.Match(l, "^G17G03X([0-9.]+)")).Where(Function(m) m.Success)
        ' On the G90 down-cut arc program, the first arc ends at X0.455 and the second at the
        ' outer radius 0.58, and the zero cut repeats 0.58.
        Assert.Equal({"0.455", "0.58", "0.58"}, radii.Select(Function(m) m.Groups(1).Value))
        f.Close()
    End Sub

    <Fact>
    Sub DecimalPointOptionEndsEveryFeedWithAPoint()
        Dim f = Prepared()
        For Each c In Eight
            f.Radiodpe.Checked = True
            ' Splitting the joined text on F makes every piece after the first start with a feed
            ' value, wherever F stands in its line.
            Dim feeds = String.Join(" ", Calculate(f, c(0), c(1), c(2))).Split("F"c).Skip(1)
            Assert.NotEmpty(feeds)
            Assert.All(feeds, Sub(w) Assert.Matches("^\d+\.", w))
            f.Radiodpn.Checked = True
            feeds = String.Join(" ", Calculate(f, c(0), c(1), c(2))).Split("F"c).Skip(1)
            ' With Radiodpn, the digits end the piece or are followed by a character that is
            ' neither a point nor a digit, so no feed carries a point.
            Assert.All(feeds, Sub(w) Assert.Matches("^\d+($|[^.\d])", w))
        Next
        f.Close()
    End Sub
End Class
