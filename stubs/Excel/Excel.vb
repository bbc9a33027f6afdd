' Plain stand-ins for Excel and WScript.Network, which can't be had here: not Excel, only the
' members the program calls late-bound after CreateObject("Excel.Application") and
' CreateObject("WScript.Network"). Excel opens a template, keeps the values the program puts in its
' cells, and PrintOut writes what the sheet would print into a new text file in printout/ of the
' working folder. WScript.Network sets this machine's default printer in CUPS.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

''' <summary>
''' Keeps each sheet's cell values in memory: Open only checks that the file exists and returns an
''' empty workbook, unlike Excel, which loads the template's cells, and PrintOut writes a text file
''' instead of printing, ignoring Copies and Collate.
''' </summary>
<ProgId("Excel.Application")>
Public Class Application
    Public Property WindowState As Integer
    Public Property DisplayAlerts As Boolean
    Public Property Visible As Boolean
    Public ReadOnly Property Workbooks As New Workbooks

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Open(path As String) As Workbook
        If Not File.Exists(path) Then Throw New FileNotFoundException("'" & path & "' が見つかりません。", path)
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private ReadOnly worksheets As New Dictionary(Of Integer, Worksheet)
    Public Property Saved As Boolean

    Public Function Sheets(index As Integer) As Worksheet
        ' Any index gives a new empty sheet, unlike Excel, which raises an error for a sheet that
        ' does not exist.
        If Not worksheets.ContainsKey(index) Then worksheets(index) = New Worksheet
        Return worksheets(index)
    End Function

    Public Sub Close(Optional SaveChanges As Object = Nothing)
    End Sub
End Class

Public Class Worksheet
    ' (row, column) -> value
    Private ReadOnly values As New SortedDictionary(Of Tuple(Of Integer, Integer), Object)
    Private Shared printed As Integer

    Public Property Range(address As String) As Object
        Get
            Return Cells(RowOf(address), ColumnOf(address))
        End Get
        Set(value As Object)
            Cells(RowOf(address), ColumnOf(address)) = value
        End Set
    End Property

    Public Property Cells(row As Integer, column As Integer) As Object
        Get
            Dim v As Object = Nothing
            values.TryGetValue(Tuple.Create(row, column), v)
            Return v
        End Get
        Set(value As Object)
            values(Tuple.Create(row, column)) = value
        End Set
    End Property

    Public Sub PrintOut(Optional Copies As Object = Nothing, Optional Preview As Object = Nothing, Optional ActivePrinter As Object = Nothing, Optional Collate As Object = Nothing)
        Directory.CreateDirectory("printout")
        printed += 1
        Dim name = Path.Combine("printout", DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & printed & ".txt")
        Dim lines As New List(Of String)
        lines.Add(If(Preview IsNot Nothing AndAlso CBool(Preview), "preview", "printer " & Convert.ToString(ActivePrinter)))
        For Each cell In values.Where(Function(c) c.Value IsNot Nothing AndAlso Convert.ToString(c.Value) <> "")
            lines.Add(ColumnName(cell.Key.Item2) & cell.Key.Item1 & vbTab & Convert.ToString(cell.Value))
        Next
        File.WriteAllLines(name, lines)
    End Sub

    Private Shared Function RowOf(address As String) As Integer
        Return CInt(Regex.Match(address, "\d+").Value)
    End Function

    Private Shared Function ColumnOf(address As String) As Integer
        Dim column As Integer = 0
        For Each c In Regex.Match(address.ToUpperInvariant(), "^[A-Z]+").Value
            column = column * 26 + (AscW(c) - AscW("A"c) + 1)
        Next
        Return column
    End Function

    Private Shared Function ColumnName(column As Integer) As String
        Dim name = ""
        While column > 0
            name = ChrW(AscW("A"c) + (column - 1) Mod 26) & name
            column = (column - 1) \ 26
        End While
        Return name
    End Function
End Class

''' <summary>WScript.Network: SetDefaultPrinter makes the printer this machine's CUPS default.</summary>
<ProgId("WScript.Network")>
Public Class Network
    Public Sub SetDefaultPrinter(name As String)
        Using p = Process.Start(New ProcessStartInfo("lpoptions", "-d """ & name & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("lpoptions -d " & name & " failed")
        End Using
    End Sub
End Class
