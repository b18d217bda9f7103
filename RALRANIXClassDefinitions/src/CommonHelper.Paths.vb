' Shared helpers for paths and display text: a free file name next to an existing one, a path or
' string shortened to a control's width, a DPI scale factor, and the files found in a directory
' tree. None of them keeps state between calls, and the two shortening functions measure text with
' the WinForms TextRenderer.
Imports CryptoRegLib
Imports System.Text
Imports System.IO
Imports System.Management
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class CommonHelper

    ''' <summary>
    ''' Returns fileName itself when no file exists there; otherwise puts " (n)" before the
    ''' extension, counting up from 1, until the name is free, e.g. with report.txt and report
    ''' (1).txt present the result is report (2).txt.
    ''' </summary>
    Public Shared Function getDistinctFilename(fileName As String) As String
        Dim result As String
        Dim counter As Integer = 1
        Dim folder As String = String.Empty
        Dim baseName As String = String.Empty
        Dim extension As String = String.Empty
        result = fileName
        folder = Path.GetDirectoryName(fileName)
        baseName = Path.GetFileNameWithoutExtension(fileName)
        extension = Path.GetExtension(fileName)
        While File.Exists(result)
            result = Path.Combine(folder, baseName & " (" & counter.ToString().Trim() & ")" & extension)
            counter += 1
        End While
        Return result
    End Function

    Public Shared Function CompactPath(strPath As String, Optional intWidth As Integer = 0, Optional targetControl As Control = Nothing) As String
        ' targetControl is read here and again for its Font in the loop, so a control must be
        ' passed even when intWidth is given.
        If intWidth <= 0 Then intWidth = targetControl.ClientSize.Width
        ' The folders after the root are replaced by "..." from the left, one at a time, until
        ' the path fits in the control's font; the file name always stays.
        Dim root As String = Path.GetPathRoot(strPath)
        Dim rest As String = strPath.Substring(root.Length)
        Dim result As String = strPath
        ' The loop also stops when only the file name is left, so the result can still be wider
        ' than intWidth; e.g. C:\a\b\f.txt becomes C:\...\b\f.txt, then C:\...\f.txt.
        While TextRenderer.MeasureText(result, targetControl.Font).Width > intWidth AndAlso rest.Contains(Path.DirectorySeparatorChar)
            rest = rest.Substring(rest.IndexOf(Path.DirectorySeparatorChar) + 1)
            result = root & "..." & Path.DirectorySeparatorChar & rest
        End While
        Return result
    End Function

    Public Shared Function CompactString(MyString As String, Width As Integer, Font As Font, FormatFlags As TextFormatFlags) As String
        ' ModifyString makes MeasureText write the shortened text into the string it is given, so
        ' a copy is measured to leave MyString unchanged; how the text is cut depends on
        ' FormatFlags.
        Dim result As String = String.Copy(MyString)
        TextRenderer.MeasureText(result, Font, New Size(Width, 0), FormatFlags Or TextFormatFlags.ModifyString)
        Return result
    End Function

    Public Shared Function MyDPI(g As Graphics, Optional DPIBase As Single = 144.0F, Optional xAxis As Boolean = True) As Single
        Dim result As Single
        If xAxis Then
            ' Ratio of device DPI to DPIBase, e.g. 96 dpi over the default 144 gives about 0.667.
            result = g.DpiX / DPIBase
        Else
            result = g.DpiY / DPIBase
        End If
        Return result
    End Function

    Public Shared Function GetFilesRecursive(initial As String, pattern As String, Optional subdirlevel As Integer = 1000) As List(Of String)
        Dim result As New List(Of String)
        Dim pending As New Stack(Of String)
        pending.Push(initial)
        While pending.Count > 0
            Dim dir As String = pending.Pop()
            Try
                result.AddRange(Directory.GetFiles(dir, pattern))
                Dim subDir As String
                For Each subDir In Directory.GetDirectories(dir)
                    ' Depth counts the separators in the full path, not the levels below initial:
                    ' C:\data\x has two, so a subdirlevel of 1 skips it.
                    If subDir.Split(Path.DirectorySeparatorChar).Length - 1 <= subdirlevel Then
                        pending.Push(subDir)
                    End If
                Next
            Catch ex As Exception
            End Try
        End While
        Return result
    End Function

End Class
