' Creates Access databases in the Jet 4.0 format with ADOX and adds rows to them with ADODB, for
' two layouts of result data. A new file comes from CreateAccessDatabase, after which
' CreateTEM8Tables or CreateTEM4Tables connects to that file and adds the T_score and
' T_universityinfo tables; the TEM4 score table carries two extra columns. Each write routine
' opens its own connection and runs a single INSERT whose values AddTextParameter binds as text
' parameters. The connection is closed in a Finally block, so none stays open between calls.
Imports ADODB
Imports ADOX

Module modDatabase

    'Create a access database
    Sub CreateAccessDatabase(ByRef sDatabaseToCreate As Object)

        ' Creates a new, empty Access file at the given path; ADOX raises an error if a file
        ' already exists there. The path is an Object and is joined into the connection string as
        ' text.
        Dim db As New ADOX.Catalog
        Dim strDBcmd As Object

        ' Engine Type=5 selects the Jet 4.0 file format for the new database.
        strDBcmd = "Provider=" & _
                "Microsoft.Jet.OLEDB.4.0" & _
                ";Data Source=" & sDatabaseToCreate & _
                ";Jet OLEDB:Engine Type=5;"

        db.Create(strDBcmd)
        ' Create leaves the catalog's connection open; closing it releases the new file before the
        ' table routines and writers open it.
        CType(db.ActiveConnection, ADODB.Connection).Close()
        db = Nothing

    End Sub
    'Create TEM8 database tables(Score table,Universityinfo table)
    Sub CreateTEM8Tables(ByRef sDatabaseName As Object)

        ' Adds the TEM8 tables to an existing database file, normally one just made by
        ' CreateAccessDatabase. T_score gets an auto-incrementing integer ID and seven text
        ' columns, and T_universityinfo gets an ID and one text column. Appending a table that
        ' already exists makes ADOX raise an error, so this runs once per file.
        Dim db As New ADOX.Catalog
        Dim tbl As New ADOX.Table
        Dim col As New ADOX.Column

        db.ActiveConnection = "Provider=" & _
                "Microsoft.Jet.OLEDB.4.0" & _
                ";Data Source=" & sDatabaseName
        '`````````````````````````````````````````````````````````````````````` 
        ' Create table Score
        '``````````````````````````````````````````````````````````````````````  
        tbl.Name = "T_score"

        With col
            ' ParentCatalog must be set before provider properties such as Autoincrement are
            ' touched, because those properties come from the provider through the catalog's
            ' connection.
            .ParentCatalog = db
            .Type = ADOX.DataTypeEnum.adInteger
            .Name = "ID"
            .Properties("Autoincrement").Value = True
            .Properties("Description").Value = "id"
        End With
        tbl.Columns.Append(col, ADOX.DataTypeEnum.adVarWChar)

        With tbl.Columns
            .Append("Score_University", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_Studentno", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_name", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_gender", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_filename", ADOX.DataTypeEnum.adVarWChar)
            .Append("Attendance", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_note", ADOX.DataTypeEnum.adVarWChar)
        End With
        ' The table and its columns are written to the file at this Append; until then they exist
        ' only as objects in memory.
        db.Tables.Append(tbl)

        '`````````````````````````````````````````````````````````````````````` 
        ' Create table Universityinfo
        '``````````````````````````````````````````````````````````````````````  
        tbl = New ADOX.Table
        tbl.Name = "T_universityinfo"

        ' Fresh Table and Column objects are made for the second table instead of reusing the ones
        ' already appended to T_score.
        col = New ADOX.Column
        With col
            .ParentCatalog = db
            .Type = ADOX.DataTypeEnum.adInteger
            .Name = "ID"
            .Properties("Autoincrement").Value = True
            .Properties("Description").Value = "id"
        End With
        tbl.Columns.Append(col, ADOX.DataTypeEnum.adVarWChar)

        With tbl.Columns
            .Append("universityinfo", ADOX.DataTypeEnum.adVarWChar)
        End With

        db.Tables.Append(tbl)
        col = Nothing
        tbl = Nothing

        CType(db.ActiveConnection, ADODB.Connection).Close()
        db = Nothing

    End Sub
    'Append a text value as a query parameter
    Private Sub AddTextParameter(ByVal cmd As ADODB.Command, ByVal value As String)
        ' Concatenating with an empty string turns Nothing into an empty string. ADO needs a
        ' positive size for variable-length text parameters, so the size is at least 1: "Tokyo"
        ' gets size 5 and an empty string gets size 1. Parameters carry no names and bind to the ?
        ' markers in the order they are appended.
        Dim sValue As String = value & ""
        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sValue)), sValue))
    End Sub
    'Write universityinfo data to universityinfo table
    Sub WriteTEM8DatabaseRecord_Universityinfo(ByRef sDatabaseName As String, ByRef universityinfo As String)

        ' Inserts one row into T_universityinfo, where the ID column fills itself; the connection
        ' is opened and closed within this call.
        Dim cnnAccess As New ADODB.Connection
        Dim cmdInsert As New ADODB.Command
        Dim sSQL As String

        cnnAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                    "Data Source=" & sDatabaseName & _
                    ";Persist Security Info=False"
        ' Open sits before Try, so a failed open throws without reaching Close on a connection
        ' that never opened. Once the connection is open, the Finally block closes it even if the
        ' insert fails.
        cnnAccess.Open()
        Try

        sSQL = "INSERT INTO T_universityinfo (universityinfo) " & _
               "VALUES (?)"
        cmdInsert.ActiveConnection = cnnAccess
        cmdInsert.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdInsert.CommandText = sSQL
        AddTextParameter(cmdInsert, universityinfo)
        cmdInsert.Execute()

        Finally
            cnnAccess.Close()
        End Try

    End Sub
    'Write score data to score table
    Sub WriteTEM8DatabaseRecord_Score(ByRef sDatabaseName As String, ByRef Score_University As String, _
    ByRef Score_Studentno As String, ByRef Score_name As String, ByRef Score_gender As String, _
    ByRef Score_filename As String, ByRef Attendance As String, ByRef Score_note As String)

        ' Inserts one score row into a TEM8 database; the seven values go in as text, with nothing
        ' parsed or checked.
        Dim cnnAccess As New ADODB.Connection
        Dim cmdInsert As New ADODB.Command
        Dim sSQL As String

        cnnAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                    "Data Source=" & sDatabaseName & _
                    ";Persist Security Info=False"
        cnnAccess.Open()
        Try

        sSQL = "INSERT INTO T_score (Score_University, Score_Studentno, Score_name, Score_gender, Score_filename, Attendance, Score_note) " & _
               "VALUES (?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.ActiveConnection = cnnAccess
        cmdInsert.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdInsert.CommandText = sSQL
        ' The call order must follow the column list in sSQL, because the seven ? markers are
        ' filled by position.
        AddTextParameter(cmdInsert, Score_University)
        AddTextParameter(cmdInsert, Score_Studentno)
        AddTextParameter(cmdInsert, Score_name)
        AddTextParameter(cmdInsert, Score_gender)
        AddTextParameter(cmdInsert, Score_filename)
        AddTextParameter(cmdInsert, Attendance)
        AddTextParameter(cmdInsert, Score_note)
        cmdInsert.Execute()

        Finally
            cnnAccess.Close()
        End Try

    End Sub
    'Create TEM4 database tables(Score table,Universityinfo table)
    Sub CreateTEM4Tables(ByRef sDatabaseName As Object)

        ' Builds the same two tables as CreateTEM8Tables, except that T_score here has nine text
        ' columns, adding Score_Role and Partner_filename. A file made this way needs the TEM4
        ' writers.
        Dim db As New ADOX.Catalog
        Dim tbl As New ADOX.Table
        Dim col As New ADOX.Column

        db.ActiveConnection = "Provider=" & _
                "Microsoft.Jet.OLEDB.4.0" & _
                ";Data Source=" & sDatabaseName
        '`````````````````````````````````````````````````````````````````````` 
        ' Create table Score
        '``````````````````````````````````````````````````````````````````````  
        tbl.Name = "T_score"

        With col
            .ParentCatalog = db
            .Type = ADOX.DataTypeEnum.adInteger
            .Name = "ID"
            .Properties("Autoincrement").Value = True
            .Properties("Description").Value = "id"
        End With
        tbl.Columns.Append(col, ADOX.DataTypeEnum.adVarWChar)

        With tbl.Columns
            .Append("Score_University", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_Studentno", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_name", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_gender", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_Role", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_filename", ADOX.DataTypeEnum.adVarWChar)
            .Append("Partner_filename", ADOX.DataTypeEnum.adVarWChar)
            .Append("Attendance", ADOX.DataTypeEnum.adVarWChar)
            .Append("Score_note", ADOX.DataTypeEnum.adVarWChar)
        End With
        db.Tables.Append(tbl)

        '`````````````````````````````````````````````````````````````````````` 
        ' Create table Universityinfo
        '``````````````````````````````````````````````````````````````````````  
        tbl = New ADOX.Table
        tbl.Name = "T_universityinfo"

        col = New ADOX.Column
        With col
            .ParentCatalog = db
            .Type = ADOX.DataTypeEnum.adInteger
            .Name = "ID"
            .Properties("Autoincrement").Value = True
            .Properties("Description").Value = "id"
        End With
        tbl.Columns.Append(col, ADOX.DataTypeEnum.adVarWChar)

        With tbl.Columns
            .Append("universityinfo", ADOX.DataTypeEnum.adVarWChar)
        End With

        db.Tables.Append(tbl)
        col = Nothing
        tbl = Nothing

        CType(db.ActiveConnection, ADODB.Connection).Close()
        db = Nothing

    End Sub
    'Write universityinfo data to universityinfo table
    Sub WriteTEM4DatabaseRecord_Universityinfo(ByRef sDatabaseName As String, ByRef universityinfo As String)

        ' Same insert as WriteTEM8DatabaseRecord_Universityinfo, since T_universityinfo has the
        ' same layout in both kinds of database.
        Dim cnnAccess As New ADODB.Connection
        Dim cmdInsert As New ADODB.Command
        Dim sSQL As String

        cnnAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                    "Data Source=" & sDatabaseName & _
                    ";Persist Security Info=False"
        cnnAccess.Open()
        Try

        sSQL = "INSERT INTO T_universityinfo (universityinfo) " & _
               "VALUES (?)"
        cmdInsert.ActiveConnection = cnnAccess
        cmdInsert.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdInsert.CommandText = sSQL
        AddTextParameter(cmdInsert, universityinfo)
        cmdInsert.Execute()

        Finally
            cnnAccess.Close()
        End Try

    End Sub
    'Write score data to score table
    Sub WriteTEM4DatabaseRecord_Score(ByRef sDatabaseName As String, ByRef Score_University As String, _
    ByRef Score_Studentno As String, ByRef Score_name As String, ByRef Score_gender As String, ByRef Score_Role As String, _
    ByRef Score_filename As String, ByRef Partner_filename As String, ByRef Attendance As String, ByRef Score_note As String)

        ' Inserts one score row into a TEM4 database; the nine values go in as text, in the order
        ' of the column list.
        Dim cnnAccess As New ADODB.Connection
        Dim cmdInsert As New ADODB.Command
        Dim sSQL As String

        cnnAccess.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                    "Data Source=" & sDatabaseName & _
                    ";Persist Security Info=False"
        cnnAccess.Open()
        Try

        sSQL = "INSERT INTO T_score (Score_University, Score_Studentno, Score_name, Score_gender, Score_Role, Score_filename, Partner_filename, Attendance, Score_note) " & _
               "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        cmdInsert.ActiveConnection = cnnAccess
        cmdInsert.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmdInsert.CommandText = sSQL
        ' Score_Role and Partner_filename are fifth and seventh here, matching their places in the
        ' INSERT column list, so moving either call would put its value in the wrong column.
        AddTextParameter(cmdInsert, Score_University)
        AddTextParameter(cmdInsert, Score_Studentno)
        AddTextParameter(cmdInsert, Score_name)
        AddTextParameter(cmdInsert, Score_gender)
        AddTextParameter(cmdInsert, Score_Role)
        AddTextParameter(cmdInsert, Score_filename)
        AddTextParameter(cmdInsert, Partner_filename)
        AddTextParameter(cmdInsert, Attendance)
        AddTextParameter(cmdInsert, Score_note)
        cmdInsert.Execute()

        Finally
            cnnAccess.Close()
        End Try

    End Sub

End Module
