' Part of the SQL Server stand-in: opens the SQLite file of a database with SQL Server's default text rules
' and turns the T-SQL that EbookLib2020 and its scripts use into SQLite's dialect.
Module TSql
    Private ReadOnly Rules As (Pattern As String, Replacement As String)() = {
        ("\bCOLLATE\s+Latin1_General_BIN2\b", "COLLATE BINARY"),
        ("([\w.]+)\s+LIKE\s+(\S+)\s+COLLATE\s+SQL_Latin1_General_CP1_CI_AI\b", "NOACCENT($1) LIKE NOACCENT($2)"),
        ("^\s*SELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+(.*?);?\s*$", "SELECT $1$3 LIMIT $2"),
        ("\+(?=\s*\x01)|(?<=\x01\s*)\+", "||"),
        ("\bint\s+IDENTITY(\s*\(\s*\d+\s*,\s*\d+\s*\))?", "INTEGER"),
        ("\bnvarchar\s*\(\s*(\d+|max)\s*\)", "nvarchar COLLATE CI"),
        ("\bvarbinary\s*\(\s*max\s*\)", "varbinary"),
        ("\b0x([0-9A-F]*)", "X'$1'")}

    ' Opens (or makes) the database file, with the collation CI (no letter case, accents beside their
    ' base letter), a LIKE without letter case for every alphabet and NOACCENT for the CI_AI collation.
    Public Function Open(database As String) As SqliteConnection
        Dim conn As New SqliteConnection("Data Source=" & Path.Combine(DataFolder, database & ".db"))
        conn.Open()
        conn.CreateCollation("CI", Function(x, y) String.Compare(x, y, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase))
        conn.CreateFunction("NOACCENT", Function(text As String) NoAccent(text))
        conn.CreateFunction("like", Function(pattern As String, text As String) SqlLike(pattern, text))
        Return conn
    End Function

    Public Function Translate(sql As String) As String
        Dim literals As New List(Of String)
        sql = Regex.Replace(sql, "--[^\n]*|(?:(?<!\w)N)?('(?:[^']|'')*')",
                            Function(m)
                                If Not m.Groups(1).Success Then Return ""
                                literals.Add(m.Groups(1).Value)
                                Return ChrW(1) & (literals.Count - 1) & ChrW(1)
                            End Function)
        For Each rule In Rules
            sql = Regex.Replace(sql, rule.Pattern, rule.Replacement, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Next
        Return Regex.Replace(sql, "\x01(\d+)\x01", Function(m) literals(CInt(m.Groups(1).Value)))
    End Function

    Private Function NoAccent(text As String) As String
        If text Is Nothing Then Return Nothing
        Dim result As New StringBuilder
        For Each c In text.Normalize(NormalizationForm.FormD)
            If CharUnicodeInfo.GetUnicodeCategory(c) = UnicodeCategory.NonSpacingMark Then Continue For
            result.Append(If(c = "đ"c, "d"c, If(c = "Đ"c, "D"c, c)))
        Next
        Return result.ToString().Normalize(NormalizationForm.FormC)
    End Function

    ' SQL Server's LIKE: % any run, _ any one character, [..] a set; no letter case.
    Private Function SqlLike(pattern As String, text As String) As Boolean
        If pattern Is Nothing OrElse text Is Nothing Then Return False
        Dim expression = Regex.Replace(pattern, "%|_|\[[^\]]*\]|[^%_\[]+|\[",
                                       Function(m) If(m.Value = "%", ".*", If(m.Value = "_", ".", If(m.Value.Length > 1 AndAlso m.Value(0) = "["c, m.Value, Regex.Escape(m.Value)))))
        Return Regex.IsMatch(text, "^" & expression & "$", RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant Or RegexOptions.Singleline)
    End Function
End Module
