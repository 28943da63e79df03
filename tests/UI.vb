Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

' Windows Forms runs on one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does, answers the message boxes and the save dialog that a click
''' opens, and reads the NC program back.
''' </summary>
Module UI

    ''' <summary>Shows a new Form1 started from the test output folder, which holds DAT.</summary>
    Function OpenMain() As Form1
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Runs act, a user's click or choice. A window that it opens is closed, or, given saveAs,
    ''' answered as a save dialog with that file name. Returns the window's caption, or "" when
    ''' none opened.
    ''' </summary>
    Function Answer(act As Action, Optional saveAs As String = Nothing) As String
        Dim caption As String = ""
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                Try
                    For Each w As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If TypeOf w Is Form1 OrElse TypeOf w Is Form2_Terms_of_service OrElse caption <> "" Then Continue For
                        caption = w.Text
                        If saveAs Is Nothing Then
                            w.Close()
                        Else
                            For Each c As Control In Descendants(w)
                                If c.GetType() Is GetType(ComboBox) Then c.Text = saveAs
                            Next
                            Descendants(w).OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = "Save").PerformClick()
                        End If
                    Next
                Catch
                End Try
            End Sub
        t.Start()
        act()
        t.Stop()
        t.Dispose()
        Return caption
    End Function

    Private Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    ''' <summary>
    ''' Picks a tool type and a thread size, enters the depth and clicks Check Depth, then picks
    ''' material number m where the list shows. Returns the caption of Check Depth's answer.
    ''' </summary>
    Function Prepare(f As Form1, type As RadioButton, size As String, depth As String, Optional m As Integer = 0) As String
        Answer(Sub() type.Checked = True)
        f.cmb_mneji.SelectedIndex = f.cmb_mneji.Items.IndexOf(size)
        f.txt_hukasa.Text = depth
        Dim caption As String = Answer(AddressOf f.Button1.PerformClick)
        If f.cmb_hzai.Visible Then f.cmb_hzai.SelectedIndex = m
        Return caption
    End Function

    ''' <summary>Edits Number of times to cut, then clicks Input.</summary>
    Sub Passes(f As Form1, n As Integer)
        f.txt_kaisu2.Text = n.ToString()
        f.Button2.PerformClick()
    End Sub

    Function Lines(f As Form1) As String()
        Return f.rtxt_main.Text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Follows the X, Y and Z words of a program from X0 Y0 Z0, absolute after G90 and added up
    ''' after G91, and returns the position after each line.
    ''' </summary>
    Function Positions(program As String()) As List(Of Double())
        Dim p(2) As Double
        Dim inc As Boolean = False
        Dim out As New List(Of Double())
        For Each l In program
            If Not l.StartsWith("(") Then
                For Each m As Match In Regex.Matches(l, "([GXYZ])(-?[0-9.]+)")
                    Dim v As Double = Double.Parse(m.Groups(2).Value, CultureInfo.InvariantCulture)
                    Dim k As Integer = "XYZ".IndexOf(m.Groups(1).Value)
                    If k >= 0 Then
                        p(k) = If(inc, p(k) + v, v)
                    ElseIf v = 90 OrElse v = 91 Then
                        inc = (v = 91)
                    End If
                Next
            End If
            out.Add(CType(p.Clone(), Double()))
        Next
        Return out
    End Function
End Module
