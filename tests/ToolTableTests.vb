Imports System.IO

''' <summary>The jobs that run on the tool tables, from the choice of tool type to Output.</summary>
Public Class ToolTableTests

    <Fact>
    Sub ToolTypeFillsThreadSizeAndMaterialLists()
        Dim f = OpenMain()
        ' Each tuple holds a tool-type button, its count of thread sizes and its fourth material.
        ' Answer closes any box that changing the type raises.
        For Each c In {(f.Radiotm, 15, "Ti-6Al-4V"), (f.Radiots, 13, "Titanium"), (f.Radiotu, 21, "A7075")}
            Answer(Sub() c.Item1.Checked = True)
            Assert.Equal(c.Item2, f.cmb_mneji.Items.Count)
            ' Every type offers four materials.
            Assert.Equal(4, f.cmb_hzai.Items.Count)
            Assert.Equal(c.Item3, f.cmb_hzai.Items(3))
        Next
        f.Close()
    End Sub

    <Fact>
    Sub ThreadSizeShowsToolSizePitchAndDepth()
        Dim f = OpenMain()
        For Each type In {f.Radiotm, f.Radiots, f.Radiotu}
            Answer(Sub() type.Checked = True)
            For i = 0 To f.cmb_mneji.Items.Count - 1
                f.cmb_mneji.SelectedIndex = i
                ' Every size has its own row.
                Assert.Equal(f.cmb_mneji.Text, f.dat(0))
                ' Field 5 of the row is the pitch and field 22 the depth, which the depth box
                ' shows with a leading minus.
                Assert.Equal(f.dat(5), f.txt_pich1.Text)
                Assert.Equal("-" & f.dat(22), f.txt_hukasa.Text)
            Next
        Next
        Prepare(f, f.Radiotm, "M3", "-1")
        Assert.Equal("MMTM-M3 φ1.84×6", f.txt_tool.Text)
        Assert.Equal("0.5", f.txt_pich1.Text)
        Answer(Sub() f.Radiotu.Checked = True)
        f.cmb_mneji.SelectedIndex = f.cmb_mneji.Items.IndexOf("No.4-40UNC")
        ' The second number, 5.7, matches the depth that picking this size puts in txt_hukasa.
        Assert.Equal("No.4-40UNC φ1.61×5.7", f.txt_tool.Text)
        Assert.Equal("0.635", f.txt_pich1.Text)
        Assert.Equal("-5.7", f.txt_hukasa.Text)
        f.Close()
    End Sub

    <Fact>
    Sub CheckDepthAcceptsFromOnePitchToTheEffectiveLength()
        Dim f = OpenMain()
        ' S1.0 Long Type: pitch 0.25, effective length 3.
        For Each d In {"-3", "-0.25"}
            ' Both bounds pass: -3 and -0.25 raise no box and reveal the material list.
            Assert.Equal("", Prepare(f, f.Radiots, "S1.0 Long Type", d))
            Assert.True(f.cmb_hzai.Visible)
        Next
        For Each d In {"-3.01", "-0.24"}
            ' Going just past either bound makes Check Depth answer ERROR and keeps the material
            ' list hidden.
            Assert.Equal("ERROR", Prepare(f, f.Radiots, "S1.0 Long Type", d))
            Assert.False(f.cmb_hzai.Visible)
        Next
        f.Close()
    End Sub

    <Fact>
    Sub MaterialSetsTheCuttingParameters()
        Dim f = OpenMain()
        Prepare(f, f.Radiotm, "M3", "-1", 2)
        Assert.Equal({"20800", "20800", "689", "689", "3", "3"}, {f.txt_rpm1.Text, f.txt_rpm2.Text, f.txt_vf1.Text, f.txt_vf2.Text, f.txt_kaisu1.Text, f.txt_kaisu2.Text})
        ' fz is vf/(rpm×3): 689/(20800×3) = 0.01104. ae splits 0.25 over the passes: 0.25/3 =
        ' 0.08333.
        Assert.Equal({"0.01104", "0.01104", "0.08333", "0.08333", "2.5"}, {f.txt_fz.Text, f.txt_fz2.Text, f.txt_ae.Text, f.txt_ae2.Text, f.txt_hcatch.Text})
        Assert.True(f.Radiodcut.Checked)
        ' Each type has its own order of materials.
        Prepare(f, f.Radiots, "S1.0", "-1", 3)
        Assert.Equal("14700", f.txt_rpm2.Text)
        ' Material 3 of Radiots picks up cut instead.
        Assert.True(f.Radioucut.Checked)
        Prepare(f, f.Radiotu, "No.4-40UNC", "-1", 2)
        Assert.Equal("4000", f.txt_rpm2.Text)
        f.Close()
    End Sub

    <Fact>
    Sub EditedSpeedOrCompensationNeedsInputBeforeCalculation()
        Dim f = OpenMain()
        Prepare(f, f.Radiotm, "M3", "-1", 2)
        ' A nonzero compensation, and later an edited spin speed, each make calculation answer
        ' ERROR until Input is clicked.
        f.txt_hrh.Text = "0.1"
        Assert.Equal("ERROR", Answer(AddressOf f.cmd_calcu.PerformClick))
        f.txt_hrh.Text = "0"
        f.txt_rpm2.Text = "10000"
        Assert.Equal("ERROR", Answer(AddressOf f.cmd_calcu.PerformClick))
        ' A refused calculation leaves the program box empty.
        Assert.Equal("", f.rtxt_main.Text)
        Passes(f, 2)
        ' Input recomputes from the edited speed and two passes: 689/(10000×3) = 0.02297 and
        ' 0.25/2 = 0.125.
        Assert.Equal("0.02297", f.txt_fz2.Text)
        Assert.Equal("0.125", f.txt_ae2.Text)
        Assert.Equal("", Answer(AddressOf f.cmd_calcu.PerformClick))
        ' The program uses the edited speed, and two passes give two G17G03 arc lines.
        Assert.Contains("S10000M03", Lines(f))
        Assert.Equal(2, Lines(f).Count(Function(l) l.StartsWith("G17G03")))
        f.Close()
    End Sub

    <Fact>
    Sub CalculationWritesMainAndSubPrograms()
        Dim f = OpenMain()
        Prepare(f, f.Radiotu, "No.4-40UNC", "-1.27")
        Passes(f, 1)
        f.cmd_calcu.PerformClick()
        Dim main = Lines(f)
        Assert.Equal({"%", "O0001"}, main.Take(2))
        ' The heading comment names the tool, size, pitch and depth, with the depth written to
        ' three decimals.
        Assert.StartsWith("(MMTU.No.4-40UNCXP0.635Z-1.270,DOWN,", main(2))
        Assert.Equal({"S7900M03", "G90G54", "G00X0.Y0.", "G01G43Z50.H01F2000", "G90G01Z5.0F2000"}, main.Skip(6).Take(5))
        Assert.Equal({"X0.I-0.3087", "G00Z2.5", "G90G00Z50.", "X0.Y0.", "G05P0", "G49", "M05", "G91G28Z0.", "M30", "%"}, main.Skip(main.Length - 10))
        ' The sub program keeps the same approach but ends with the retract and M99 instead of the
        ' main program's return to home and M30.
        f.Radiosub.Checked = True
        f.cmd_calcu.PerformClick()
        Dim subprogram = Lines(f)
        Assert.Equal("G90G01Z5.0F2000", subprogram(3))
        Assert.Equal({"G00Z2.5", "M99", "%"}, subprogram.Skip(subprogram.Length - 3))
        f.Close()
    End Sub

    <Fact>
    Sub CalculationAnswersNoToolAndNoMaterial()
        Dim f = OpenMain()
        ' Before any tool or size is chosen, calculation answers ERROR.
        Assert.Equal("ERROR", Answer(AddressOf f.cmd_calcu.PerformClick))
        ' A thread size, but no material: the list shows only after Check Depth.
        Prepare(f, f.Radiotm, "M3", "-100")
        Assert.Equal("ERROR", Answer(AddressOf f.cmd_calcu.PerformClick))
        Assert.Equal("", f.rtxt_main.Text)
        f.Close()
    End Sub

    <Fact>
    Sub OutputSavesTheProgramToTheChosenFile()
        Dim f = OpenMain()
        ' Output with no program answers ERROR.
        Assert.Equal("ERROR", Answer(AddressOf f.cmd_out.PerformClick))
        Prepare(f, f.Radiotm, "M3", "-1")
        f.cmd_calcu.PerformClick()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".nc")
        ' Answer fills the save dialog's file name with a fresh temp path and clicks Save.
        Answer(AddressOf f.cmd_out.PerformClick, file)
        ' The saved file holds exactly the program box's text.
        Assert.Equal(f.rtxt_main.Text, IO.File.ReadAllText(file))
        IO.File.Delete(file)
        f.Close()
    End Sub
End Class
