// Part of the ODP.NET stand-in: turns the Oracle SQL the program sends into SQL that MariaDB in
// sql_mode=ORACLE runs. Bind placeholders (:name or :1) become MySqlConnector parameters @pN; the
// forms MariaDB can't parse or reads otherwise are rewritten here (RETURNING ... INTO, MERGE INTO
// ... USING dual, INSERT ALL, LOCK TABLE, UPDATE of an inline view, FULL OUTER JOIN, CONNECT BY LEVEL, recursive
// WITH, LISTAGG ... WITHIN GROUP, date + n, EXTRACT from t1 - t2, DELETE without FROM, names MariaDB
// reserves, a table alias repeated in one FROM list), and Oracle functions go to MariaDB's or to the stored functions of
// stubs/mariadb/oracle_functions.sql.
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace Oracle.ManagedDataAccess.Client
{
    internal static class SqlTranslator
    {
        private const RegexOptions I = RegexOptions.IgnoreCase | RegexOptions.Singleline;

        // Room for every pattern below in the parsed-pattern cache, so none is parsed anew per command.
        static SqlTranslator() => Regex.CacheSize = 64;

        /// <summary>
        /// The MariaDB text of an Oracle statement. binds gets the placeholder names in order of
        /// occurrence (@pN is binds[N]); intos gets the indexes of the binds a RETURNING ... INTO
        /// fills, whose values come back as the statement's result set.
        /// </summary>
        internal static string Translate(string sql, List<string> binds, List<int> intos)
        {
            var literals = new List<string>();
            string s = Mask(ReplaceBinds(sql, binds), literals);
            var ret = Regex.Match(s, @"\breturn(?:ing)?\s+(.+?)\s+into\s+(@p\d+(?:\s*,\s*@p\d+)*)\s*;?\s*$", I);
            if (ret.Success)
            {
                intos.AddRange(Regex.Matches(ret.Groups[2].Value, @"\d+").Cast<Match>().Select(m => int.Parse(m.Value)));
                s = s.Substring(0, ret.Index) + "returning " + ret.Groups[1].Value;
            }
            // Column names MariaDB reserves and Oracle does not.
            s = Regex.Replace(s, @"(?<![""\w])(body|change|key|require|return|show|ssl|use)(?![""\w])", "\"$1\"", I);
            s = Regex.Replace(s, @"^(\s*delete)\s+(?!from\b)", "$1 from ", I);
            // LOCK TABLE t IN ... MODE: the transaction locks every row of t and the gaps between
            // them until it ends, so a second locker waits as under Oracle.
            s = Regex.Replace(s, @"^\s*lock\s+table\s+(\w+)\s+in\s+[\w\s]+?\s+mode\s*(nowait)?\s*$", "select count(*) from $1 for update", I);
            s = Merge(s);
            s = InsertAll(s);
            s = UpdateView(s);
            s = FullJoin(s);
            s = Regex.Replace(s, @"\bfrom\s+dual\s+connect\s+by\s+level\s*<=\s*(.+?)\s*$",
                "from (with recursive ora_level(level) as (select 1 from dual union all select level + 1 from ora_level where level < $1) select level from ora_level) ora_levels", I);
            // Oracle's recursive subquery factoring names its columns and needs no RECURSIVE.
            s = Regex.Replace(s, @"\bwith\s+(?!recursive\b)(\w+)\s*\(", "with recursive $1(", I);
            // EXTRACT(DAY|HOUR FROM t1 - t2) of two timestamps: the parts of the interval between them.
            s = Regex.Replace(s, @"\bextract\s*\(\s*day\s+from\s+([\w.]+)\s*-\s*([\w.]+)\s*\)", "truncate(timestampdiff(second, $2, $1) / 86400, 0)", I);
            s = Regex.Replace(s, @"\bextract\s*\(\s*hour\s+from\s+([\w.]+)\s*-\s*([\w.]+)\s*\)", "truncate(mod(timestampdiff(second, $2, $1), 86400) / 3600, 0)", I);
            s = Functions(s);
            // n + TRUNC(date): days added to a date, the number first.
            s = Regex.Replace(s, @"([\w.]+)\s*\+\s*(ora_trunc_date\((?:[^()]|\([^()]*\))*\))", "$2 + interval ($1) day", I);
            return Unmask(LiteralNames(s, literals), literals);
        }

        /// <summary>
        /// An unaliased string literal of a select list: Oracle names its column by the literal's
        /// text in capitals, quotes included ('COLOR'), which the code reads; MariaDB by the bare text.
        /// </summary>
        private static string LiteralNames(string s, List<string> literals)
        {
            var items = Regex.Matches(s, @"(?:\bselect\s+(?:distinct\s+)?|,\s*)\u0001(\d+)\u0002(?=\s*(?:,|\bfrom\b))", I);
            for (int k = items.Count - 1; k >= 0; k--)
            {
                var m = items[k];
                string text = literals[int.Parse(m.Groups[1].Value)];
                if (text.Length > 32 || text.IndexOfAny(new[] { '"', '\n' }) >= 0) continue;
                // A list item only where the nearest SELECT before it stands at its own depth of
                // parentheses, with no opening one or FROM between (not a function's argument).
                bool item = !m.Value.StartsWith(",");
                for (int i = m.Index - 1, depth = 0; i >= 0 && !item; i--)
                {
                    if (s[i] == ')') depth++;
                    else if (s[i] == '(' && depth-- == 0) break;
                    else if (depth == 0 && (i == 0 || !char.IsLetterOrDigit(s[i - 1]) && s[i - 1] != '_'))
                    {
                        var word = Regex.Match(s.Substring(i, System.Math.Min(7, s.Length - i)), @"^(select|from)\b", I);
                        if (word.Success && word.Length == 4) break;
                        item = word.Success;
                    }
                }
                if (item) s = s.Insert(m.Index + m.Length, " \"" + text.ToUpperInvariant() + "\"");
            }
            return s;
        }

        /// <summary>Replaces each string literal by a marker, so the rewrites see no quoted text.</summary>
        private static string Mask(string s, List<string> literals) =>
            Regex.Replace(s, @"'(?:[^']|'')*'", m => { literals.Add(m.Value); return "\u0001" + (literals.Count - 1) + "\u0002"; });

        private static string Unmask(string s, List<string> literals) =>
            Regex.Replace(s, "\u0001(\\d+)\u0002", m => literals[int.Parse(m.Groups[1].Value)]);

        /// <summary>MERGE INTO t USING dual ON (c) WHEN MATCHED THEN UPDATE ... WHEN NOT MATCHED THEN INSERT ...</summary>
        private static string Merge(string s)
        {
            var m = Regex.Match(s, @"^\s*merge\s+into\s+(\w+)(\s+\w+)?\s+using\s+dual\s+on\s*\(", I);
            if (!m.Success) return s;
            int close = Close(s, m.Index + m.Length - 1);
            string target = m.Groups[1].Value + m.Groups[2].Value, cond = s.Substring(m.Index + m.Length, close - m.Index - m.Length);
            string rest = s.Substring(close + 1);
            var upd = Regex.Match(rest, @"when\s+matched\s+then\s+update\s+set\s+(.+?)(?=\s+when\s+not\s+matched|\s*$)", I);
            var ins = Regex.Match(rest, @"when\s+not\s+matched\s+then\s+insert\s*(\(.*?\))\s*values\s*(\(.*\))(?=\s+when\s+matched|\s*$)", I);
            var parts = new List<string>();
            if (upd.Success) parts.Add("update " + target + " set " + upd.Groups[1].Value + " where " + cond);
            if (ins.Success)
            {
                string values = ins.Groups[2].Value;
                values = values.Substring(1, Close(values, 0) - 1);
                parts.Add("insert into " + m.Groups[1].Value + " " + ins.Groups[1].Value + " select " + values +
                    " from dual where not exists (select 1 from " + target + " where " + cond + ")");
            }
            return string.Join("; ", parts);
        }

        /// <summary>INSERT ALL INTO t (...) VALUES (...) INTO ... SELECT ... FROM dual: one INSERT each.</summary>
        private static string InsertAll(string s)
        {
            if (!Regex.IsMatch(s, @"^\s*insert\s+all\s", I)) return s;
            s = Regex.Replace(s, @"\s+select\s+\*?\s*\w*\s*from\s+dual\s*$", "", I);
            return string.Join("; ", Regex.Split(s.Trim().Substring(10), @"\binto\b", I)
                .Where(p => p.Trim().Length > 0).Select(p => "insert into " + p.Trim()));
        }

        /// <summary>UPDATE (SELECT ... FROM t JOIN ... WHERE w) v SET v.c = x: the same update on the tables.</summary>
        private static string UpdateView(string s)
        {
            var m = Regex.Match(s, @"^\s*update\s*\(\s*select\s+(.+?)\s+from\s+(.+?)(?:\s+where\s*(.*))?\)\s*(\w+)\s+set\s+(.*)$", I);
            if (!m.Success) return s;
            string all = null;
            var cols = new Dictionary<string, string>(System.StringComparer.OrdinalIgnoreCase);
            foreach (string item in Args(m.Groups[1].Value))
            {
                var c = Regex.Match(item, @"^(\w+)\.(\w+|\*)$");
                if (!c.Success) continue;
                if (c.Groups[2].Value == "*") all = c.Groups[1].Value;
                else cols[c.Groups[2].Value] = item;
            }
            string set = Regex.Replace(m.Groups[5].Value, @"\b" + m.Groups[4].Value + @"\.(\w+)", c =>
                cols.TryGetValue(c.Groups[1].Value, out string col) ? col : all + "." + c.Groups[1].Value, I);
            return "update " + m.Groups[2].Value + " set " + set + (m.Groups[3].Success ? " where " + m.Groups[3].Value : "");
        }

        private const string Item = @"(\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\)|\w+)\s+(\w+)";

        /// <summary>
        /// X a FULL OUTER JOIN Y b ON a.k = b.j: both sides left-joined to the keys either side has,
        /// so the aliases, WHERE and GROUP BY stay as written (SELECT * keeps to a.* and b.*).
        /// </summary>
        private static string FullJoin(string s)
        {
            var m = Regex.Match(s, Item + @"\s+full\s+(?:outer\s+)?join\s+" + Item + @"\s+on\s*\(?\s*(\w+)\.(\w+)\s*=\s*(\w+)\.(\w+)\s*\)?", I);
            if (!m.Success) return s;
            string x = m.Groups[1].Value, a = m.Groups[2].Value, y = m.Groups[3].Value, b = m.Groups[4].Value;
            bool aFirst = string.Equals(m.Groups[5].Value, a, System.StringComparison.OrdinalIgnoreCase);
            string ka = aFirst ? m.Groups[6].Value : m.Groups[8].Value, kb = aFirst ? m.Groups[8].Value : m.Groups[6].Value;
            string join = "(select " + a + "." + ka + " as ora_key from " + x + " " + a + " union select " + b + "." + kb + " from " + y + " " + b +
                ") ora_full left join " + x + " " + a + " on " + a + "." + ka + " = ora_full.ora_key left join " + y + " " + b + " on " + b + "." + kb + " = ora_full.ora_key ";
            string before = Regex.Replace(s.Substring(0, m.Index), @"\bselect\s+\*\s+from\s*$", "select " + a + ".*, " + b + ".* from ", I);
            return FullJoin(before + join + s.Substring(m.Index + m.Length));
        }

        private static readonly Regex Call = new Regex(
            @"\b(to_char|to_date|to_timestamp|to_number|to_clob|nlssort|listagg|dbms_lob\s*\.\s*substr|regexp_like|next_day|instr|substr|regexp_substr|regexp_replace|trunc)\s*\(|\b(systimestamp|sysdate)\b", I);

        /// <summary>Rewrites the Oracle function calls, inner calls first, and date + n.</summary>
        private static string Functions(string s)
        {
            var sb = new StringBuilder();
            int pos = 0;
            for (var m = Call.Match(s, pos); m.Success; m = Call.Match(s, pos))
            {
                sb.Append(s, pos, m.Index - pos);
                string name = Regex.Replace(m.Value, @"[\s(]", "").ToLowerInvariant(), call;
                pos = m.Index + m.Length;
                bool isDate = true;
                if (name == "systimestamp" || name == "sysdate")
                    call = name == "sysdate" ? "sysdate" : "current_timestamp(6)";
                else
                {
                    int close = Close(s, pos - 1);
                    var a = Args(s.Substring(pos, close - pos)).Select(Functions).ToList();
                    pos = close + 1;
                    bool dateArg = Regex.IsMatch(a[0], @"^(sysdate|current_timestamp|to_date|next_day|ora_trunc_date)\b", I);
                    isDate = name == "to_date" || name == "to_timestamp" || name == "next_day" || (name == "trunc" && dateArg);
                    switch (name)
                    {
                        case "to_char": call = "ora_to_char(" + Pad(a, 3) + ")"; break;
                        case "to_date": case "to_timestamp": call = "to_date(" + Pad(a, 3) + ")"; break;
                        case "to_number": case "nlssort": call = name + "(" + a[0] + ")"; break;
                        case "to_clob": call = "(" + a[0] + ")"; break;
                        case "dbms_lob.substr": call = "substr(" + a[0] + ", " + (a.Count > 2 ? a[2] : "1") + ", " + a[1] + ")"; break;
                        // Oracle reads a start position of 0 as 1; MariaDB returns nothing for it.
                        case "substr": call = "substr(" + a[0] + ", " + (a[1].Trim() == "0" ? "1" : a[1]) + (a.Count > 2 ? ", " + a[2] : "") + ")"; break;
                        case "regexp_like": call = "(" + a[0] + " regexp " + a[1] + ")"; break;
                        case "next_day": call = "next_day(" + Pad(a, 2) + ")"; break;
                        case "trunc": call = dateArg ? "ora_trunc_date(" + Pad(a, 2) + ")" : "truncate(" + a[0] + ", " + (a.Count > 1 ? a[1] : "0") + ")"; break;
                        case "instr": call = a.Count > 2 ? "locate(" + a[1] + ", " + a[0] + ", " + a[2] + ")" : "instr(" + Pad(a, 2) + ")"; break;
                        case "regexp_substr":
                            call = a.Count > 2 ? "ora_regexp_substr(" + string.Join(", ", a.Take(2).Concat(new[] { a[2], a.Count > 3 ? a[3] : "1" })) + ")" : "regexp_substr(" + Pad(a, 2) + ")";
                            // A sixth argument takes that parenthesised subexpression of the match.
                            if (a.Count > 5) call = "regexp_replace(" + call + ", concat('^(?:', " + a[1] + ", ')$'), concat(chr(92), " + a[5] + "))";
                            break;
                        case "regexp_replace":
                            // Oracle's replacement may be left out or NULL: the matches are removed.
                            call = "regexp_replace(" + a[0] + ", " + a[1] + ", " + (a.Count > 2 ? "nvl(" + a[2] + ", space(0))" : "space(0)") + ")";
                            break;
                        default:
                            var w = Regex.Match(s.Substring(pos), @"^\s*within\s+group\s*\(\s*(order\s+by\s+.*?)\)", I);
                            pos += w.Length;
                            call = "group_concat(" + a[0] + " " + Functions(w.Groups[1].Value) + " separator " + (a.Count > 1 ? a[1] : "''") + ")";
                            break;
                    }
                }
                if (isDate)
                {
                    // Oracle adds days to a date with + and -; MariaDB would add to a number.
                    var op = Regex.Match(s.Substring(pos), @"^\s*([+-])\s*(\d+(?:\.\d+)?|@p\d+|[\w.]+|\((?:[^()]|\((?:[^()]|\([^()]*\))*\))*\))", I);
                    if (op.Success && !Regex.IsMatch(op.Groups[2].Value, @"^(to_date|to_timestamp|sysdate|systimestamp|next_day)\b", I))
                    {
                        call += " " + op.Groups[1].Value + " interval (" + Functions(op.Groups[2].Value) + ") day";
                        pos += op.Length;
                    }
                }
                sb.Append(call);
            }
            return sb.Append(s, pos, s.Length - pos).ToString();
        }

        private static string Pad(List<string> args, int count)
        {
            var a = new List<string>(args);
            while (a.Count < count) a.Add("null");
            return string.Join(", ", a);
        }

        /// <summary>The index of the parenthesis that closes the one at open.</summary>
        private static int Close(string s, int open)
        {
            int depth = 0;
            for (int i = open; i < s.Length; i++)
            {
                if (s[i] == '(') depth++;
                else if (s[i] == ')' && --depth == 0) return i;
            }
            return s.Length - 1;
        }

        private static List<string> Args(string s)
        {
            var args = new List<string>();
            int depth = 0, start = 0;
            for (int i = 0; i < s.Length; i++)
            {
                if (s[i] == '(') depth++;
                else if (s[i] == ')') depth--;
                else if (s[i] == ',' && depth == 0) { args.Add(s.Substring(start, i - start).Trim()); start = i + 1; }
            }
            args.Add(s.Substring(start).Trim());
            return args;
        }

        /// <summary>
        /// Two tables of one FROM list under the same alias, which Oracle takes and MariaDB refuses
        /// (error 1066): each repeat gets an alias of its own, and each "alias.column" of that query
        /// block goes to the one of its tables that has the column, as Oracle resolves it (a column
        /// that more than one of them has is ORA-00918). columns gives a table's column names.
        /// </summary>
        internal static string Unalias(string sql, string alias, System.Func<string, ICollection<string>> columns)
        {
            var literals = new List<string>();
            string s = Mask(sql, literals);
            var opens = new List<int>();
            for (int i = 0; i < s.Length; i++) if (s[i] == '(') opens.Add(i);
            // The query block of a position: the innermost parentheses around it (-1: the statement).
            System.Func<int, int> block = at => opens.Where(o => o < at && Close(s, o) > at).DefaultIfEmpty(-1).Max();
            var uses = Regex.Matches(s, @"\b(\w+)\s+(?:as\s+)?" + Regex.Escape(alias) + @"\b(?!\s*\.)", I).Cast<Match>()
                .Where(m => columns(m.Groups[1].Value).Count > 0).ToList();
            var edits = new SortedDictionary<int, KeyValuePair<int, string>>();
            foreach (var group in uses.GroupBy(m => block(m.Index)).Where(g => g.Count() > 1))
            {
                int start = group.Key + 1, end = group.Key < 0 ? s.Length : Close(s, group.Key);
                var tables = group.Select((m, n) => new { Name = n == 0 ? alias : alias + "_ora" + n, Columns = columns(m.Groups[1].Value), Use = m }).ToList();
                foreach (var t in tables.Skip(1))
                    edits[t.Use.Groups[0].Index] = new KeyValuePair<int, string>(t.Use.Length, t.Use.Groups[1].Value + " " + t.Name);
                foreach (Match r in Regex.Matches(s.Substring(start, end - start), @"\b" + Regex.Escape(alias) + @"\s*\.\s*(\w+)", I))
                {
                    int at = start + r.Index;
                    if (block(at) != group.Key) continue; // a reference of an inner query block
                    var owners = tables.Where(t => t.Columns.Contains(r.Groups[1].Value.ToLowerInvariant())).ToList();
                    if (owners.Count > 1) throw new OracleException(918, "ORA-00918: column ambiguously defined", null);
                    if (owners.Count == 1) edits[at] = new KeyValuePair<int, string>(r.Length, owners[0].Name + "." + r.Groups[1].Value);
                }
            }
            foreach (var e in edits.Reverse()) s = s.Substring(0, e.Key) + e.Value.Value + s.Substring(e.Key + e.Value.Key);
            return Unmask(s, literals);
        }

        /// <summary>
        /// Replaces each bind placeholder outside literals, quoted names and comments by @pN, N
        /// counting occurrences, and returns the placeholder names in order of occurrence.
        /// </summary>
        internal static string ReplaceBinds(string sql, List<string> names)
        {
            var sb = new StringBuilder(sql.Length + 16);
            int i = 0;
            int n = sql.Length;
            while (i < n)
            {
                char c = sql[i];
                if (c == '\'' || c == '"')
                {
                    int j = i + 1;
                    while (j < n)
                    {
                        if (sql[j] == c)
                        {
                            if (j + 1 < n && sql[j + 1] == c) { j += 2; continue; }
                            break;
                        }
                        j++;
                    }
                    j = System.Math.Min(j + 1, n);
                    sb.Append(sql, i, j - i);
                    i = j;
                }
                else if (c == '-' && i + 1 < n && sql[i + 1] == '-')
                {
                    int j = sql.IndexOf('\n', i);
                    if (j < 0) j = n;
                    // Oracle ends a comment at the line's end after "--"; MariaDB needs a space
                    // after it ("--ru.unitcode," was read as two minus signs).
                    sb.Append("-- ").Append(sql, i + 2, j - i - 2);
                    i = j;
                }
                else if (c == '/' && i + 1 < n && sql[i + 1] == '*')
                {
                    int j = sql.IndexOf("*/", i + 2, System.StringComparison.Ordinal);
                    j = j < 0 ? n : j + 2;
                    sb.Append(sql, i, j - i);
                    i = j;
                }
                else if (c == ':' && i + 1 < n && (char.IsLetterOrDigit(sql[i + 1]) || sql[i + 1] == '_') && (i == 0 || sql[i - 1] != ':'))
                {
                    int j = i + 1;
                    while (j < n && (char.IsLetterOrDigit(sql[j]) || sql[j] == '_' || sql[j] == '$' || sql[j] == '#')) j++;
                    names.Add(sql.Substring(i + 1, j - i - 1));
                    sb.Append("@p").Append(names.Count - 1);
                    i = j;
                }
                else
                {
                    sb.Append(c);
                    i++;
                }
            }
            return sb.ToString();
        }
    }
}
