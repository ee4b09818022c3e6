// Part of the SQL Server stand-in: turns the T-SQL the project sends into SQLite statements.
// Handles: batches split at ";", GO lines and statement keywords; [names], dbo. prefixes, N'..' literals;
// SELECT TOP n -> LIMIT n; GETDATE()/SYSDATETIME()/GETUTCDATE(); CONVERT(type, expr[, style]) and CAST;
// ISNULL, LEN, SCOPE_IDENTITY()/@@IDENTITY, @@ROWCOUNT, OBJECT_ID; '..' + x concatenation; IF <condition> <statement>;
// CREATE TABLE with IDENTITY, (MAX) sizes, CLUSTERED, ON [PRIMARY], WITH (...); BEGIN/COMMIT/ROLLBACK TRAN;
// SET options (ignored); USE, CREATE DATABASE, DROP DATABASE. @parameters pass through (lower-cased).
using System.Text.RegularExpressions;

/// <summary>
/// Converts T-SQL text into SQLite statements. Translate cuts the text at GO lines and lexes each
/// batch into tokens, keeping whitespace and comments as single spaces. Simple rewrites single
/// tokens across the whole batch, and Split then breaks the tokens into statements. Build gives
/// each statement a kind code; for an IF it takes the rest of the statement as the body and puts
/// the condition in Cond. Fix rewrites CONVERT, CAST, TOP and CREATE TABLE items inside each
/// statement.
/// </summary>
static class Tsql
{
    public const int Query = 0, Dml = 1, Noop = 2, Use = 3, CreateDb = 4, DropDb = 5;
    public record Stmt(string Sql, int Kind, string Cond = null);

    static readonly HashSet<string> Starts = ["SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "SET", "DECLARE",
        "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "IF", "USE", "EXEC", "EXECUTE", "TRUNCATE", "PRINT", "MERGE"];

    public static IEnumerable<Stmt> Translate(string sql)
    {
        foreach (var part in Regex.Split(sql, @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
        {
            var t = Lex(part);
            Simple(t);
            foreach (var (s, body) in Split(t)) yield return Build(s, body);
        }
    }

    static List<string> Lex(string s)
    {
        var t = new List<string>();
        for (int i = 0, j; i < s.Length; i = j)
        {
            char c = s[i];
            j = i + 1;
            char d = j < s.Length ? s[j] : '\0';
            if (char.IsWhiteSpace(c)) { while (j < s.Length && char.IsWhiteSpace(s[j])) j++; t.Add(" "); }
            else if (c == '-' && d == '-') { while (j < s.Length && s[j] != '\n') j++; t.Add(" "); }
            else if (c == '/' && d == '*') { j = s.IndexOf("*/", j + 1); j = j < 0 ? s.Length : j + 2; t.Add(" "); }
            else if (c == '\'' || (c is 'N' or 'n') && d == '\'')
            {
                if (c != '\'') { i++; j++; }
                while (j < s.Length && (s[j] != '\'' || j + 1 < s.Length && s[j + 1] == '\'')) j += s[j] == '\'' ? 2 : 1;
                t.Add(s[i..Math.Min(++j, s.Length)]);
            }
            else if (c == '[') { j = s.IndexOf(']', j); j = j < 0 ? s.Length : j + 1; t.Add("\"" + s[(i + 1)..(j - 1)] + "\""); }
            else if (c == '"') { j = s.IndexOf('"', j); j = j < 0 ? s.Length : j + 1; t.Add(s[i..j]); }
            else if (char.IsLetterOrDigit(c) || c is '_' or '@' or '#' or '$')
            {
                while (j < s.Length && (char.IsLetterOrDigit(s[j]) || s[j] is '_' or '@' or '#' or '$')) j++;
                t.Add(s[i..j]);
            }
            else t.Add(c.ToString());
        }
        return t;
    }

    static bool W(string tok, string word) => tok.Equals(word, StringComparison.OrdinalIgnoreCase);
    static bool Sig(string tok) => tok != " " && tok != "";
    static int Nx(List<string> t, int i) { do i++; while (i < t.Count && !Sig(t[i])); return i; }
    static int Pv(List<string> t, int i) { do i--; while (i >= 0 && !Sig(t[i])); return i; }
    static string At(List<string> t, int i) => i >= 0 && i < t.Count ? t[i] : "";
    static void Blank(List<string> t, int a, int b) { for (int k = a; k <= b; k++) t[k] = ""; }
    static string Render(IEnumerable<string> t) => string.Concat(t).Trim();

    static int Close(List<string> t, int open)
    {
        for (int i = open, d = 0; i < t.Count; i++)
            if (t[i] == "(") d++;
            else if (t[i] == ")" && --d == 0) return i;
        throw new FormatException("Incorrect syntax: unbalanced parentheses.");
    }

    static List<List<string>> Args(List<string> t)
    {
        var res = new List<List<string>> { new() };
        int d = 0;
        foreach (var x in t)
        {
            if (x == "(") d++; else if (x == ")") d--;
            if (x == "," && d == 0) res.Add([]); else res[^1].Add(x);
        }
        return res;
    }

    // Token-level replacements over the whole batch.
    static void Simple(List<string> t)
    {
        for (int i = 0; i < t.Count; i++)
        {
            string u = t[i].ToUpperInvariant(), v = u.Trim('"');
            int n = Nx(t, i);
            bool call = At(t, n) == "(";
            switch (u)
            {
                case "DBO" or "\"DBO\"" when At(t, n) == ".": t[i] = t[n] = ""; break;
                case "GETDATE" or "SYSDATETIME" or "CURRENT_TIMESTAMP" or "GETUTCDATE" or "SYSUTCDATETIME":
                    if (call) Blank(t, n, Close(t, n));
                    // SQL Server gives a datetime value, and SYSDATETIME has fractional seconds;
                    // this gives SQLite text to the whole second.
                    t[i] = u.Contains("UTC") ? "datetime('now')" : "datetime('now','localtime')";
                    break;
                case "SCOPE_IDENTITY" when call: Blank(t, n, Close(t, n)); t[i] = "last_insert_rowid()"; break;
                case "@@IDENTITY": t[i] = "last_insert_rowid()"; break;
                case "@@ROWCOUNT": t[i] = "changes()"; break;
                case "ISNULL" when call: t[i] = "IFNULL"; break;
                // SQL Server's LEN ignores trailing spaces, but SQLite's length counts them.
                case "LEN" when call: t[i] = "LENGTH"; break;
                case "TRAN": t[i] = "TRANSACTION"; break;
                case "CLUSTERED" or "NONCLUSTERED": t[i] = ""; break;
                case var _ when v is "NVARCHAR" or "VARCHAR" or "VARBINARY" && call && W(At(t, Nx(t, n)), "MAX"): Blank(t, n, Close(t, n)); break;
                case "ON" or "TEXTIMAGE_ON" when (W(At(t, n), "PRIMARY") || W(At(t, n), "\"PRIMARY\"")) && !W(At(t, Nx(t, n)), "KEY"):
                    t[i] = t[n] = ""; break;
                case "WITH" when call: Blank(t, i, Close(t, n)); break;
                case "NOLOCK" when At(t, Pv(t, i)) == "(": Blank(t, Pv(t, i), Close(t, Pv(t, i))); break;
                case "OBJECT_ID" when call:
                    {
                        int c = Close(t, n);
                        var name = t.GetRange(n, c - n).First(x => x.StartsWith('\'')).Trim('\'');
                        name = name[(name.LastIndexOf('.') + 1)..].Trim('[', ']').Replace("'", "''");
                        Blank(t, n, c);
                        // Gives 1 when a table of that name exists and NULL otherwise, ignoring
                        // any schema part; SQL Server returns the object's integer id.
                        t[i] = $"(SELECT 1 FROM sqlite_master WHERE name = '{name}' COLLATE NOCASE)";
                        break;
                    }
                case "+":
                    if (At(t, Pv(t, i)).StartsWith('\'') || At(t, n).StartsWith('\'') || At(t, Pv(t, Pv(t, i))) == "||") t[i] = "||";
                    break;
                default:
                    if (u.StartsWith('@') && !u.StartsWith("@@")) t[i] = t[i].ToLowerInvariant();
                    break;
            }
        }
    }

    // Statements end at ";" or where a statement keyword starts a new one; an IF takes the next statement as its body.
    static List<(List<string>, int)> Split(List<string> t)
    {
        var res = new List<(List<string>, int)>();
        var cur = new List<string>();
        string first = null, prev = "";
        bool values = false, ifPending = false;
        int depth = 0, body = -1;
        void Flush()
        {
            if (first != null) res.Add((cur, body));
            cur = [];
            first = null; prev = ""; values = ifPending = false; body = -1;
        }
        foreach (var tok in t)
        {
            if (!Sig(tok)) { cur.Add(tok); continue; }
            string u = tok.ToUpperInvariant();
            if (depth == 0 && tok == ";") { Flush(); continue; }
            if (depth == 0 && first != null && Starts.Contains(u))
            {
                if (ifPending) { ifPending = false; body = cur.Count; }
                else if (!(u == "SELECT" && (prev is "UNION" or "ALL" or "EXCEPT" or "INTERSECT" or "AS" || first == "INSERT" && !values)
                    || u == "SET" && first == "UPDATE" || u is "DELETE" or "UPDATE" && prev == "ON" || u == "DROP" && first == "ALTER"))
                    Flush();
            }
            if (first == null) { first = u; ifPending = u == "IF"; }
            if (u == "VALUES") values = true;
            if (tok == "(") depth++; else if (tok == ")") depth--;
            cur.Add(tok);
            prev = u;
        }
        Flush();
        return res;
    }

    static Stmt Build(List<string> s, int body)
    {
        if (body >= 0) return Build(s.GetRange(body, s.Count - body), -1) with { Cond = Render(Fix(s.GetRange(1, body - 1))) };
        var sig = s.Where(Sig).Select(x => x.ToUpperInvariant()).ToList();
        string a = sig[0], b = sig.Count > 1 ? sig[1] : "";
        string Name(int i) => s.Where(Sig).ElementAt(i).Trim('"');
        switch (a)
        {
            // SET options are dropped as a no-op here, while SQL Server applies them.
            case "SET" when !b.StartsWith('@'): return new("", Noop);
            case "USE": return new(Name(1), Use);
            case "CREATE" when b == "DATABASE": return new(Name(2), CreateDb);
            case "DROP" when b == "DATABASE": return new(Name(2), DropDb);
            case "BEGIN" when b is "" or "TRANSACTION": return new("BEGIN", Query);
            // SQL Server runs BEGIN ... END blocks; this stub throws.
            case "BEGIN": throw new NotSupportedException("BEGIN ... END blocks are not supported by the stand-in.");
            case "COMMIT" or "ROLLBACK": return new(a, Query);
            case "SAVE": return new("SAVEPOINT " + Name(2), Query);
        }
        return new(Render(Fix(s)), a is "INSERT" or "UPDATE" or "DELETE" or "MERGE" ? Dml : Query);
    }

    // Statement-level rewrites: CONVERT/CAST, TOP, CREATE TABLE column definitions.
    static List<string> Fix(List<string> t)
    {
        t = [.. t];
        for (int i = t.Count - 1; i >= 0; i--)
        {
            if (!(W(t[i], "CONVERT") || W(t[i], "CAST")) || At(t, Nx(t, i)) != "(") continue;
            int n = Nx(t, i), c = Close(t, n);
            var inner = t.GetRange(n + 1, c - n - 1);
            string repl;
            if (W(t[i], "CONVERT"))
            {
                var a = Args(inner);
                repl = Conv(Render(a[0]), Render(a[1]), a.Count > 2 ? Render(a[2]) : null);
            }
            else
            {
                int k = inner.FindLastIndex(x => W(x, "AS"));
                repl = Conv(Render(inner.Skip(k + 1)), Render(inner.Take(k)), null);
            }
            Blank(t, i, c);
            t[i] = repl;
        }
        for (int i = 0; i < t.Count; i++)
        {
            if (!W(t[i], "TOP") || !(W(At(t, Pv(t, i)), "SELECT") || W(At(t, Pv(t, i)), "DISTINCT"))) continue;
            int n = Nx(t, i), end = t[n] == "(" ? Close(t, n) : n;
            string count = t[n] == "(" ? Render(t.GetRange(n + 1, end - n - 1)) : t[n];
            // SQL Server accepts TOP ... PERCENT; this stub throws.
            if (W(At(t, Nx(t, end)), "PERCENT")) throw new NotSupportedException("TOP ... PERCENT is not supported by the stand-in.");
            Blank(t, i, end);
            int k = end + 1;
            for (int d = 0; k < t.Count; k++)
                if (t[k] == "(") d++;
                else if (t[k] == ")" && d-- == 0) break;
            t.Insert(k, $" LIMIT {count} ");
        }
        var sig = t.Where(Sig).ToList();
        if (sig.Count > 2 && W(sig[0], "CREATE") && W(sig[1], "TABLE"))
        {
            int o = t.IndexOf("("), c = Close(t, o);
            var items = Args(t.GetRange(o + 1, c - o - 1));
            bool ident = items.Any(it => it.Any(x => W(x, "IDENTITY")));
            var cols = new List<string>();
            foreach (var it in items)
            {
                int ty = Nx(it, Nx(it, -1));
                if (ty < it.Count) it[ty] = it[ty].Trim('"'); // [int] -> int: SQLite keeps the declared type
                var sg = it.Where(Sig).ToList();
                if (ident && (W(sg[0], "PRIMARY") || W(sg[0], "CONSTRAINT") && sg.Any(x => W(x, "PRIMARY")))) continue;
                if (sg.Any(x => W(x, "IDENTITY")))
                {
                    // Any IDENTITY seed and increment are dropped, so numbering starts at 1 and
                    // steps by 1.
                    cols.Add($" {sg[0]} INTEGER PRIMARY KEY AUTOINCREMENT");
                    continue;
                }
                int d = it.FindIndex(x => W(x, "DEFAULT")), e = Nx(it, d);
                if (d >= 0 && e < it.Count && !Regex.IsMatch(it[e], @"^[('\-+0-9]|^NULL$", RegexOptions.IgnoreCase))
                {
                    int f = At(it, Nx(it, e)) == "(" ? Close(it, Nx(it, e)) : e;
                    it[e] = "(" + it[e];
                    it[f] += ")";
                }
                var col = Render(it);
                if (sg.Count > 1 && Regex.IsMatch(sg[1], @"^N?(VAR)?CHAR$|^N?TEXT$", RegexOptions.IgnoreCase) && !sg.Any(x => W(x, "COLLATE")))
                    col += " COLLATE NOCASE";
                cols.Add(" " + col);
            }
            t = [.. t.Take(o + 1), string.Join(",", cols), .. t.Skip(c)];
        }
        return t;
    }

    static string Conv(string type, string e, string style)
    {
        var m = Regex.Match(type, @"^""?(\w+)""?\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\))?");
        string b = m.Groups[1].Value.ToUpperInvariant(), len = m.Groups[2].Value;
        if (b.Contains("CHAR") || b.Contains("TEXT"))
        {
            string fmt = style switch
            {
                "120" or "20" => "%Y-%m-%d %H:%M:%S", "121" or "21" => "%Y-%m-%d %H:%M:%f", "126" => "%Y-%m-%dT%H:%M:%f",
                "23" => "%Y-%m-%d", "103" => "%d/%m/%Y", "104" => "%d.%m.%Y", "105" => "%d-%m-%Y", "112" => "%Y%m%d",
                "108" or "8" => "%H:%M:%S", "101" => "%m/%d/%Y", "102" => "%Y.%m.%d", "111" => "%Y/%m/%d", _ => null
            };
            string x = fmt != null ? $"strftime('{fmt}', {e})" : $"CAST({e} AS TEXT)";
            return len != "" && !W(len, "MAX") ? $"substr({x}, 1, {len})" : x;
        }
        if (b.Contains("INT") || b == "BIT") return $"CAST({e} AS INTEGER)";
        // SQL Server keeps an exact decimal; here the value is a rounded floating-point number.
        if (b is "DECIMAL" or "NUMERIC") return $"round(CAST({e} AS REAL), {(m.Groups[3].Success ? m.Groups[3].Value : "0")})";
        if (b.Contains("MONEY") || b is "FLOAT" or "REAL") return $"CAST({e} AS REAL)";
        if (b == "DATE") return $"date({e})";
        // Other date and time conversions return the expression unchanged, with no parsing or
        // check, unlike SQL Server.
        if (b.Contains("DATE") || b.Contains("TIME")) return $"({e})";
        return $"CAST({e} AS TEXT)";
    }
}
