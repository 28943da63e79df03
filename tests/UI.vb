Imports System.IO

' Windows Forms runs on one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does, and answers the message boxes and the save dialog that a click
''' opens.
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
    ''' Clicks b. A window that the click opens is closed, or, given saveAs, answered as a save
    ''' dialog with that file name. Returns the window's caption, or "" when none opened.
    ''' </summary>
    Function Click(b As Button, Optional saveAs As String = Nothing) As String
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
        b.PerformClick()
        t.Stop()
        t.Dispose()
        Return caption
    End Function

    Private Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    ''' <summary>
    ''' Picks a tool type and a thread size, checks depth, then picks material number m, as the
    ''' window asks. Returns the caption of the box that Check Depth answers with.
    ''' </summary>
    Function Prepare(f As Form1, type As RadioButton, size As String, depth As String, Optional m As Integer = 0) As String
        type.Checked = True
        f.cmb_mneji.SelectedIndex = f.cmb_mneji.Items.IndexOf(size)
        f.txt_hukasa.Text = depth
        Dim answer As String = Click(f.Button1)
        If f.cmb_hzai.Visible Then f.cmb_hzai.SelectedIndex = m
        Return answer
    End Function

    ''' <summary>Edits Number of times to cut, then clicks Input.</summary>
    Sub Passes(f As Form1, n As Integer)
        f.txt_kaisu2.Text = n.ToString()
        f.Button2.PerformClick()
    End Sub

    Function Lines(f As Form1) As String()
        Return f.rtxt_main.Text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
