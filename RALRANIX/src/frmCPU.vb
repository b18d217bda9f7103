''' <summary>
''' Shows this program's CPU use. Load takes a first sample of processor time and clock, and each
''' timer tick measures against the previous sample held in the two fields.
''' </summary>
Public Class frmCPU

    Private lastProcessorTime As TimeSpan
    Private lastSampled As DateTime

    Private Sub frmCPU_Load(sender As Object, e As EventArgs) Handles Me.Load
        lastProcessorTime = System.Diagnostics.Process.GetCurrentProcess().TotalProcessorTime
        lastSampled = DateTime.Now
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Shows the share of all processors that this program used since the last tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim processorTime As TimeSpan = System.Diagnostics.Process.GetCurrentProcess().TotalProcessorTime
        Dim sampled As DateTime = DateTime.Now
        ' For example, 500 ms of processor time over 1000 ms on 4 processors gives 500 * 100 /
        ' 4000 = 12.5 %.
        Dim percent As Double = (processorTime - lastProcessorTime).TotalMilliseconds * 100 / ((sampled - lastSampled).TotalMilliseconds * Environment.ProcessorCount)

        lastProcessorTime = processorTime
        lastSampled = sampled
        ' Only the bar is clamped to 0–100; the label shows the unclamped figure.
        pbCPU.Value = CInt(Math.Min(100, Math.Max(0, percent)))
        lblCPU.Text = String.Format("RALRANIX: {0:0.0} % CPU", percent)
    End Sub
End Class
