Module basConversioni

    ''' <summary>
    ''' Brings the opened database (Base) up to the schema the program uses: the tables and columns
    ''' it reads and writes, and the rows of the code lists the entry checks need (Dati2013.sql,
    ''' embedded in the program). Returns False after reporting an error.
    ''' </summary>
    Public Function Conversioni() As Boolean
        On Error GoTo L0

        Dim Schema As String
        Using Lettore As New IO.StreamReader(GetType(basConversioni).Assembly.GetManifestResourceStream("Dati2013.sql"))
            Schema = Lettore.ReadToEnd()
        End Using
        Base.Execute(Schema)

        Conversioni = True
        Exit Function
L0:     GestioneERRORE("Conversioni")
        Conversioni = False
    End Function

End Module
