' Stand-in for Chilkat's Csv (a commercial library not available here), written for this program:
' a small CSV reader with the members the program calls.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace Chilkat

    Public Class Csv
        Private rows As New List(Of List(Of String))
        Private header As List(Of String)

        ' When True (set before LoadFile) the first row holds the column names and is not a data row.
        Public Property HasColumnNames As Boolean
        Public Property LastErrorText As String = ""

        ' Reads the file (UTF-8, else Latin-1). The delimiter is decided from the first line: ";", ","
        ' or tab, whichever occurs most outside quotes. Fields may be quoted with "" for a quote.
        ' A line's final empty field after a trailing delimiter is dropped; blank lines are skipped.
        Public Function LoadFile(path As String) As Boolean
            Dim text As String
            Try
                Dim bytes = File.ReadAllBytes(path)
                Try
                    text = New UTF8Encoding(False, True).GetString(bytes)
                Catch ex As DecoderFallbackException
                    text = Encoding.GetEncoding(28591).GetString(bytes)
                End Try
            Catch ex As Exception
                LastErrorText = "LoadFile: failed to read " & path & ": " & ex.Message
                Return False
            End Try
            If text.Length > 0 AndAlso text(0) = ChrW(&HFEFF) Then text = text.Substring(1)

            Dim delim = ","c, best = 0, inQ = False
            For Each d In {";"c, ","c, ControlChars.Tab}
                Dim n = 0
                inQ = False
                For Each ch In text
                    If ch = """"c Then inQ = Not inQ
                    If Not inQ AndAlso (ch = ControlChars.Cr OrElse ch = ControlChars.Lf) Then Exit For
                    If Not inQ AndAlso ch = d Then n += 1
                Next
                If n > best Then best = n : delim = d
            Next

            rows.Clear() : header = Nothing
            Dim row As New List(Of String), cell As New StringBuilder, quoted = False
            inQ = False
            Dim i = 0
            Do While i <= text.Length
                Dim ch = If(i < text.Length, text(i), ControlChars.Lf)
                If inQ Then
                    If ch = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        cell.Append(""""c) : i += 1
                    ElseIf ch = """"c Then
                        inQ = False
                    Else
                        cell.Append(ch)
                    End If
                ElseIf ch = """"c AndAlso cell.Length = 0 Then
                    inQ = True : quoted = True
                ElseIf ch = delim Then
                    row.Add(cell.ToString()) : cell.Clear() : quoted = False
                ElseIf ch = ControlChars.Lf OrElse ch = ControlChars.Cr Then
                    If cell.Length > 0 OrElse quoted Then
                        row.Add(cell.ToString())
                    End If
                    If row.Count > 0 Then rows.Add(row)
                    row = New List(Of String) : cell.Clear() : quoted = False
                    If ch = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                Else
                    cell.Append(ch)
                End If
                i += 1
            Loop
            If HasColumnNames AndAlso rows.Count > 0 Then header = rows(0) : rows.RemoveAt(0)
            Return True
        End Function

        ' Data rows (the header row not counted).
        Public ReadOnly Property NumRows As Integer
            Get
                Return rows.Count
            End Get
        End Property

        ' The number of columns of the first row of the file (the header, when there is one).
        Public ReadOnly Property NumColumns As Integer
            Get
                If header IsNot Nothing Then Return header.Count
                Return If(rows.Count > 0, rows(0).Count, 0)
            End Get
        End Property

        ' The cell of a data row (0-based); "" when outside the file's rows or the row's columns.
        Public Function GetCell(row As Integer, col As Integer) As String
            If row < 0 OrElse row >= rows.Count OrElse col < 0 OrElse col >= rows(row).Count Then Return ""
            Return rows(row)(col)
        End Function
    End Class

End Namespace
