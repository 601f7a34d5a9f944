''' <summary>
''' Loads variables.csv from the executable's folder into the shared VariableDB collection, keyed by
''' each row's first field; GetVariableDB must run before VariableDB is read, and each call replaces
''' the collection.
''' </summary>
Public Class VarDB
    Public Shared VariableDB As Collection

    Public Shared Sub GetVariableDB()
        VariableDB = New Collection
        Dim cfgfile As String
        Dim txt As String
        Dim dbentry As CFGEnums.DBEntry
        Dim fields() As String

        Dim SR As IO.StreamReader
        cfgfile = Utilities.GetExeFolder() & "variables.csv"
        SR = IO.File.OpenText(cfgfile)
        ' The first line is read and thrown away as a header row.
        txt = Trim(SR.ReadLine())

        While SR.EndOfStream = False
            txt = Trim(SR.ReadLine())
            fields = Split(txt, ",")
            If fields.Length > 0 Then
                dbentry = New CFGEnums.DBEntry
                If fields.Length >= 1 Then
                    dbentry.Name = fields(0)
                Else
                    Console.WriteLine()
                End If
                ' Fields at indexes 1, 2, 4, 5 and 6 are skipped, and short rows leave the later
                ' properties unset.
                If fields.Length >= 4 Then dbentry.LongDesc = fields(3)
                If fields.Length >= 8 Then dbentry.Category = fields(7)
                If fields.Length >= 9 Then dbentry.App = fields(8)
                If fields.Length >= 10 Then dbentry.Comment = fields(9)
                ' Collection keys ignore case, so for names differing only in case, the first row
                ' is kept and later ones are dropped.
                If Not VariableDB.Contains(dbentry.Name) Then VariableDB.Add(dbentry, dbentry.Name)
            End If
        End While
        SR.Close()
    End Sub
End Class
