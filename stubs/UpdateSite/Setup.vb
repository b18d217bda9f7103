' Stand-in for the RALRANIX setup program that Help > Update downloads in ralranix_setup.zip and
' starts. It installs nothing: it only records that it ran, in ralranix_setup.log beside itself.
Module Setup

    Sub Main()
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ralranix_setup.log"), "ralranix_setup ran " & Date.Now.ToString("s") & Environment.NewLine)
    End Sub

End Module
