''' <summary>
''' Decides whether a single word collides with a fixed list of SQL and database-dialect keywords,
''' returning 1 for a match and 0 otherwise. The lone function uppercases its argument and checks it
''' with one Select Case whose branches are grouped by first letter. Each check compares the whole
''' string, with no splitting or trimming of the input. The module keeps no state, so calls can come
''' in any order.
''' </summary>
Module ReservedWords
    ''' <summary>
    ''' strWord is passed ByRef but only read: the uppercase form goes into the local strWord1, so
    ''' the caller's variable is left unchanged.
    ''' </summary>
    Public Function chkReservedWord(ByRef strWord As String) As Byte
        'проверка на использование зарезервированных слов
        Dim result As Byte
        ' Every literal below is written in uppercase, so uppercasing a copy makes the check
        ' ignore case: 'Select', 'select' and 'SELECT' all become 'SELECT' and return 1.
        ' Whitespace is not stripped, so ' select' with a leading space falls through to Case Else
        ' and returns 0.
        Dim strWord1 As String = UCase(strWord) 'переводим строку в верхний регистр

        ' Each Case tests the whole string for equality, not a prefix or substring, so 'SELECTED'
        ' or 'MYTABLE' return 0 even though they contain keywords. The letter groups only make the
        ' list easier to read, since every branch sets the same value.
        Select Case strWord1
            Case "ABORT", "ABSOLUTE", "ACCESS", "ACCESSED", "ACCESSIBLE", "ACCOUNT", "ACTION", "ACTIVATE", "ADD", "ADMIN", "ADMINDB", "ADMINISTER", "ADMINISTRATOR", "ADVISE", "ADVISOR",
"AFTER", "ALGORITHM", "ALIAS", "ALL", "ALLOCATE", "ALLOW", "ALPHANUMERIC", "ALTER", "ALTER TABLE", "ANALYZE", "AND", "ANY", "ARE", "ARRAY", "AS", "ASC", "ASENSITIVE", "ASSERTION",
"AT", "AUDIT", "AUTHID", "AUTHORIZATION", "AUTOINCREMENT", "AVG"
                ' A value of 1 means the word is in the list. Callers get a Byte rather than a
                ' Boolean, so they must compare the result against 1 or 0.
                result = 1
            Case "BEFORE", "BEGIN", "BETWEEN", "BIGINT", "BINARY", "BINARY_INTEGER", "BIT", "BIT_LENGTH", "BLOB", "BODY", "BOOLEAN", "BOTH", "BULK", "BY", "BYTE"
                result = 1
            Case "CALL", "CASCADE", "CASCADED", "CASE", "CAST", "CATALOG", "CHANGE", "CHAR", "CHAR_BASE", "CHAR_LENGTH", "CHARACTER", "CHARACTER_LENGTH", "CHECK", "CLOSE", "CLUSTER",
"CLUSTERED", "COALESCE", "COLLATE", "COLLATION", "COLLECT", "COLUMN", "COMMENT", "COMMIT", "COMP", "COMPRESS", "COMPRESSION", "CONDITION", "CONNECT", "CONNECTION", "CONSTANT",
"CONSTRAINT", "CONSTRAINTS", "CONTAINER", "CONTAINS", "CONTINUE", "CONVERT", "CORRESPONDING", "COUNT", "COUNTER", "CREATE", "CROSS", "CURRENCY", "CURRENT", "CURRENT_DATE",
"CURRENT_TIME", "CURRENT_TIMESTAMP", "CURRENT_USER", "CURRVAL", "CURSOR"
                result = 1
            Case "DATABASE", "DATABASES", "DATE", "DATETIME", "DAY", "DAY_HOUR", "DAY_MICROSECOND", "DAY_MINUTE", "DAY_SECOND", "DEALLOCATE", "DEC", "DECIMAL", "DECLARE",
                "DEFAULT", "DEFERRABLE", "DEFERRED", "DELAYED", "DELETE", "DESC", "DESCRIBE", "DESCRIPTOR", "DETERMINISTIC", "DIAGNOSTICS", "DISALLOW", "DISCONNECT",
                "DISTINCT", "DISTINCTROW", "DIV", "DO", "DOMAIN", "DOUBLE", "DROP", "DUAL"
                result = 1
            Case "EACH", "ELSE", "ELSEIF", "ELSIF", "ENCLOSED", "END", "END-EXEC", "EQV", "ESCAPE", "ESCAPED", "EXCEPT", "EXCEPTION", "EXCLUSIVE", "EXCLUSIVECONNECT", "EXEC",
                "EXECUTE", "EXISTS", "EXIT", "EXPLAIN", "EXTENDS", "EXTERNAL", "EXTRACT"
                result = 1
            Case "FETCH", "FILE", "FIRST", "FLOAT", "FLOAT4", "FLOAT8", "FOR", "FORALL", "FORCE", "FOREIGN", "FOUND", "FROM", "FULL", "FULLTEXT", "FUNCTION", "FALSE"
                result = 1
            Case "GENERAL", "GET", "GLOBAL", "GO", "GOTO", "GRANT", "GROUP", "GUID"
                result = 1
            Case "HAVING", "HEAP", "HIGH_PRIORITY", "HOUR", "HOUR_MICROSECOND", "HOUR_MINUTE", "HOUR_SECOND"
                result = 1
            ' Entries with digits, such as 'INT1' through 'INT8', are matched as literal text.
            ' 'INT 8', with a space, therefore returns 0.
            Case "IDENTIFIED", "IDENTITY", "IEEEDOUBLE", "IEEESINGLE", "IF", "IGNORE", "IMAGE", "IMMEDIATE", "IMP", "IN", "INCREMENT", "INDEX", "INDEXCREATEDB", "INDICATOR",
                "INFILE", "INITIAL", "INITIALLY", "INNER", "INOUT", "INPUT", "INSENSITIVE", "INSERT", "INSERT INTO", "INT", "INT1", "INT2", "INT3", "INT4", "INT8", "INTEGER",
                "INTEGER2", "INTEGER4", "INTERFACE", "INTERSECT", "INTERVAL", "INTO", "IS", "ISOLATION", "ITERATE"
                result = 1
            Case "JAVA", "JOIN"
                result = 1
            Case "KEY", "KEYS", "KILL"
                result = 1
            Case "LANGUAGE", "LAST", "LEADING", "LEAVE", "LEFT", "LEVEL", "LIKE", "LIMIT", "LIMITED", "LINEAR", "LINES", "LOAD", "LOCAL", "LOCALTIME", "LOCALTIMESTAMP",
                "LOCK", "LOGICAL", "LOGICAL1", "LONG", "LONGBINARY", "LONGBLOB", "LONGCHAR", "LONGTEXT", "LOOP", "LOW_PRIORITY", "LOWER"
                result = 1
            Case "MASK", "MASTER_SSL_VERIFY_SERVER_CERT", "MATCH", "MAX", "MAXEXTENTS", "MEDIUMBLOB", "MEDIUMINT", "MEDIUMTEXT", "MEMO", "MIDDLEINT", "MIN", "MINUS", "MINUTE",
                "MINUTE_MICROSECOND", "MINUTE_SECOND", "MLSLABEL", "MOD", "MODE", "MODIFIES", "MODIFY", "MODULE", "MONEY", "MONTH"
                result = 1
            Case "NAMES", "NATIONAL", "NATURAL", "NATURALN", "NCHAR", "NEW", "NEXT", "NEXTVAL", "NO", "NO_WRITE_TO_BINLOG", "NOAUDIT", "NOCOMPRESS", "NOCOPY", "NONCLUSTERED",
                "NOT", "NOWAIT", "NTEXT", "NULL", "NULLIF", "NUMBER", "NUMBER_BASE", "NUMERIC", "NVARCHAR"
                result = 1
            Case "OCIROWID", "OCTET_LENGTH", "OF", "OFFLINE", "OLEOBJECT", "ON", "ONLINE", "ONLY", "OPAQUE", "OPEN", "OPERATOR", "OPTIMIZE", "OPTION", "OPTIONALLY", "OR",
                "ORDER", "ORGANIZATION", "OTHERS", "OUT", "OUTER", "OUTFILE", "OUTPUT", "OVERLAPS", "OWNERACCESS"
                result = 1
            Case "PACKAGE", "PAD", "PARAMETERS", "PARTIAL", "PARTITION", "PASSWORD", "PCTFREE", "PERCENT", "PIVOT", "PLS_INTEGER", "POSITION", "POSITIVE", "POSITIVEN",
                "PRAGMA", "PRECISION", "PREPARE", "PRESERVE", "PRIMARY", "PRIOR", "PRIVATE", "PRIVILEGES", "PROC", "PROCEDURE", "PUBLIC", "PURGE"
                result = 1
            Case "RAISE", "RANGE", "READ", "READ_ONLY", "READ_WRITE", "READS", "REAL", "RECORD", "REF", "REFERENCES", "REGEXP", "RELATIVE", "RELEASE", "RENAME", "REPEAT",
                "REPLACE", "REQUIRE", "RESTRICT", "RETURN", "REVERSE", "REVOKE", "RIGHT", "RLIKE", "ROLLBACK", "ROWS", "ROWTYPE"
                result = 1
            Case "SAVEPOINT", "SCHEMA", "SCHEMAS", "SCROLL", "SECOND", "SECOND_MICROSECOND", "SECTION", "SELECT", "SELECTSCHEMA", "SELECTSECURITY", "SENSITIVE", "SEPARATE",
                "SEPARATOR", "SESSION", "SESSION_USER", "SET", "SHARE", "SHORT", "SHOW", "SINGLE", "SIZE", "SMALLDATETIME", "SMALLINT", "SMALLMONEY", "SOME", "SPACE", "SPATIAL",
                "SPECIFIC", "SQL", "SQL_BIG_RESULT", "SQL_CALC_FOUND_ROWS", "SQL_SMALL_RESULT", "SQLCODE", "SQLERRM", "SQLERROR", "SQLEXCEPTION", "SQLSTATE", "SQLWARNING", "SSL",
                "START", "STARTING", "STDDEV", "STDEV", "STDEVP", "STRAIGHT_JOIN", "STRING", "SUBSTRING", "SUBTYPE", "SUCCESSFUL", "SUM", "SYNONYM", "SYSDATE", "SYSNAME", "SYSTEM_USER"
                result = 1
            Case "TABLE", "TABLEID", "TEMPORARY", "TERMINATED", "TEXT", "THEN", "TIME", "TIMESTAMP", "TIMEZONE_ABBR", "TIMEZONE_HOUR", "TIMEZONE_MINUTE", "TIMEZONE_REGION",
                "TINYBLOB", "TINYINT", "TINYTEXT", "TO", "TOP", "TRAILING", "TRANSACTION", "TRANSFORM", "TRANSLATE", "TRANSLATION", "TRIGGER", "TRIM", "TYPE", "TRUE"
                result = 1
            Case "UID", "UNDO", "UNION", "UNIQUE", "UNIQUEIDENTIFIER", "UNKNOWN", "UNLOCK", "UNSIGNED", "UPDATE", "UPDATEIDENTITY", "UPDATEOWNER", "UPDATESECURITY", "UPPER",
                "USAGE", "USE", "USER", "USING", "UTC_DATE", "UTC_TIME", "UTC_TIMESTAMP"
                result = 1
            Case "VALIDATE", "VALUE", "VALUES", "VAR", "VARBINARY", "VARCHAR", "VARCHAR", "VARCHAR2", "VARCHARACTER", "VARIANCE", "VARP", "VARYING", "VIEW"
                result = 1
            Case "WHEN", "WHENEVER", "WHERE", "WHILE", "WITH", "WORK", "WRITE"
                result = 1
            ' 'X509' is compared as plain text like every other entry. It is reached only by that
            ' exact spelling in any letter case.
            Case "X509", "XOR"
                result = 1
            Case "YEAR", "YEAR_MONTH", "YESNO"
                result = 1
            Case "ZEROFILL", "ZONE"
                result = 1
            ' Any word not in the list, such as 'CUSTOMERS', lands here and gives 0.
            Case Else
                result = 0 'не найдено
        End Select

        ' Assigning to the function name sets the return value. Each branch above assigns either 1
        ' or 0, so no other value can be returned.
        chkReservedWord = result
    End Function
End Module
