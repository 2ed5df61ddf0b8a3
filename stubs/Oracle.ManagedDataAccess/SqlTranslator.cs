// Part of the ODP.NET stand-in: turns the Oracle SQL the program sends into SQL that MariaDB in
// sql_mode=ORACLE runs. Bind placeholders (:name or :1) become MySqlConnector parameters; the
// forms MariaDB can't parse are rewritten here.
using System.Collections.Generic;
using System.Text;

namespace Oracle.ManagedDataAccess.Client
{
    internal static class SqlTranslator
    {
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
                    sb.Append(sql, i, j - i);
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
