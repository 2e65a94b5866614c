' Loads one form's translated interface strings from the language.txt delimited file through the
' Jet OLE DB text driver. It selects only the column named by the global Idioma, for rows whose
' formulario equals the form number. Callers check ok, then read strings by row position from
' Linhas, using coluna(0).
Imports System.Data.OleDb
Imports System.Data

Public Class Traducao
    Public con As OleDbConnection
    Public da As OleDbDataAdapter
    Public dt As DataTable
    Public Linhas As DataRowCollection
    Public coluna As DataColumnCollection
    Private numeroForm As Integer
    Public ok As Boolean
    Sub New(ByVal numero As Integer)
        numeroForm = numero
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ProgramPath & "\System\language" & ";Extended Properties=""text;HDR=yes;FMT=Delimited""")
        ' Each closing bracket in the language name is doubled, so the name stays a single
        ' bracketed column identifier.
        da = New OleDbDataAdapter("SELECT [" & Replace(Idioma, "]", "]]") & "] FROM [language.txt] where formulario =" & numero, con)
        dt = New DataTable("Tabela")
        Try
            da.Fill(dt)
            Linhas = dt.Rows
            coluna = dt.Columns
            ok = True
        Catch ex As Exception
            ' Idioma is global, so later Traducao instances query English directly.
            Idioma = "English"
            da = New OleDbDataAdapter("SELECT [" & Replace(Idioma, "]", "]]") & "] FROM [language.txt] where formulario =" & numero, con)
            Try
                da.Fill(dt)
                Linhas = dt.Rows
                coluna = dt.Columns
                ok = True
            Catch ex2 As Exception
                ' ok is False only when both queries fail, leaving Linhas and coluna as Nothing.
                ok = False
                MsgBox(ex2.Message, MsgBoxStyle.Critical)
            End Try
        End Try
    End Sub
End Class
