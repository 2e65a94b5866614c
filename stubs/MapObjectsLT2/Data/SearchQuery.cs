// Stand-in for the map component's data side: the SQL-like search expression of
// MapLayer.SearchExpression (comparisons, AND/OR/NOT, LIKE, IS [NOT] NULL, FeatureID, order by).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace MapObjectsLT2
{
    internal static class SearchQuery
    {
        static readonly Regex OrderBy = new Regex(@"order\s+by\s+([\w]+)\s*$", RegexOptions.IgnoreCase);
        static readonly Regex Token = new Regex(@"\s*(?:(?<s>'(?:[^']|'')*')|(?<n>\d+(?:\.\d*)?(?:[eE][-+]?\d+)?|\.\d+)|(?<w>[\p{L}_][\p{L}\p{Nd}_]*)|(?<o><>|!=|<=|>=|[=<>()\-]))");

        /// <summary>The features of <paramref name="from"/> the expression selects, in its order.</summary>
        public static List<ShapeFeature> Select(IEnumerable<ShapeFeature> from, string expression)
        {
            expression = expression ?? "";
            string order = null;
            var m = OrderBy.Match(expression);
            if (m.Success) { order = m.Groups[1].Value; expression = expression.Substring(0, m.Index); }
            Func<ShapeFeature, object> test = f => true;
            if (expression.Trim().Length > 0) test = new Parser(expression).Parse();
            var list = from.Where(f => Equals(test(f), true)).ToList();
            if (order != null) list = list.OrderBy(f => FieldValue(f, order), Comparer<object>.Create((a, b) => Compare(a, b) ?? (a == null ? (b == null ? 0 : -1) : 1))).ToList();
            return list;
        }

        static object FieldValue(ShapeFeature f, string name)
        {
            if (f.Table.FieldIndex(name) < 0 && !string.Equals(name, "FeatureID", StringComparison.OrdinalIgnoreCase))
                throw new ArgumentException("Unknown field in search expression: " + name);
            return f.Value(name);
        }

        /// <summary>Compares two values as numbers, dates or text; null when either is missing.</summary>
        public static int? Compare(object a, object b)
        {
            if (a == null || b == null) return null;
            double x, y;
            if (Number(a, out x) && Number(b, out y)) return x.CompareTo(y);
            DateTime d, e;
            if ((a is DateTime || b is DateTime) && Date(a, out d) && Date(b, out e)) return d.CompareTo(e);
            return string.CompareOrdinal(ShapeTable.AsString(a), ShapeTable.AsString(b));
        }

        static bool Number(object v, out double d)
        {
            if (v is string) return double.TryParse((string)v, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
            if (v is DateTime || v is bool) { d = 0; return false; }
            d = Convert.ToDouble(v, CultureInfo.InvariantCulture);
            return true;
        }

        static bool Date(object v, out DateTime d)
        {
            if (v is DateTime) { d = (DateTime)v; return true; }
            return DateTime.TryParse(ShapeTable.AsString(v), CultureInfo.InvariantCulture, DateTimeStyles.None, out d);
        }

        static bool Like(string s, string pattern)
        {
            var re = new StringBuilder("^");
            foreach (char c in pattern)
                re.Append(c == '%' ? ".*" : c == '_' ? "." : Regex.Escape(c.ToString()));
            return Regex.IsMatch(s, re.Append('$').ToString(), RegexOptions.Singleline);
        }

        // Three-valued logic: a predicate gives true, false or null (unknown, when a value is missing).
        static object Not(object v) { return v == null ? null : (object)!(bool)v; }

        sealed class Parser
        {
            readonly List<string> tokens = new List<string>();
            readonly List<char> kinds = new List<char>();
            int pos;

            public Parser(string text)
            {
                int at = 0;
                while (at < text.Length && text.Substring(at).Trim().Length > 0)
                {
                    var m = Token.Match(text, at);
                    if (!m.Success || m.Index != at) throw new ArgumentException("Invalid search expression near: " + text.Substring(at).Trim());
                    char kind = m.Groups["s"].Success ? 's' : m.Groups["n"].Success ? 'n' : m.Groups["w"].Success ? 'w' : 'o';
                    tokens.Add(m.Value.Trim()); kinds.Add(kind);
                    at += m.Length;
                }
            }

            public Func<ShapeFeature, object> Parse()
            {
                var e = Or();
                if (pos < tokens.Count) throw Error();
                return e;
            }

            Exception Error()
            {
                return new ArgumentException("Invalid search expression near: " + (pos < tokens.Count ? tokens[pos] : "end"));
            }

            bool Keyword(string word)
            {
                if (pos < tokens.Count && kinds[pos] == 'w' && string.Equals(tokens[pos], word, StringComparison.OrdinalIgnoreCase)) { pos++; return true; }
                return false;
            }

            bool Symbol(string op)
            {
                if (pos < tokens.Count && kinds[pos] == 'o' && tokens[pos] == op) { pos++; return true; }
                return false;
            }

            Func<ShapeFeature, object> Or()
            {
                var left = And();
                while (Keyword("OR"))
                {
                    var l = left; var r = And();
                    left = f => { var a = l(f); if (Equals(a, true)) return true; var b = r(f); return Equals(b, true) ? true : a == null || b == null ? null : (object)false; };
                }
                return left;
            }

            Func<ShapeFeature, object> And()
            {
                var left = NotTerm();
                while (Keyword("AND"))
                {
                    var l = left; var r = NotTerm();
                    left = f => { var a = l(f); if (Equals(a, false)) return false; var b = r(f); return Equals(b, false) ? false : a == null || b == null ? null : (object)true; };
                }
                return left;
            }

            Func<ShapeFeature, object> NotTerm()
            {
                if (Keyword("NOT")) { var e = NotTerm(); return f => Not(e(f)); }
                return Predicate();
            }

            Func<ShapeFeature, object> Predicate()
            {
                var left = Operand();
                if (Keyword("IS"))
                {
                    bool not = Keyword("NOT");
                    if (!Keyword("NULL")) throw Error();
                    return f => (left(f) == null) != not;
                }
                bool negate = Keyword("NOT");
                if (Keyword("LIKE"))
                {
                    var right = Operand();
                    return f =>
                    {
                        object a = left(f), b = right(f);
                        if (a == null || b == null) return null;
                        return Like(ShapeTable.AsString(a), ShapeTable.AsString(b)) != negate;
                    };
                }
                if (negate) throw Error();
                string[] ops = { "=", "<>", "!=", "<=", ">=", "<", ">" };
                foreach (var op in ops)
                {
                    if (!Symbol(op)) continue;
                    var right = Operand();
                    return f =>
                    {
                        int? c = Compare(left(f), right(f));
                        if (c == null) return null;
                        switch (op)
                        {
                            case "=": return c == 0;
                            case "<=": return c <= 0;
                            case ">=": return c >= 0;
                            case "<": return c < 0;
                            case ">": return c > 0;
                            default: return c != 0;
                        }
                    };
                }
                return left;
            }

            Func<ShapeFeature, object> Operand()
            {
                if (pos >= tokens.Count) throw Error();
                string tok = tokens[pos]; char kind = kinds[pos];
                if (Symbol("("))
                {
                    var e = Or();
                    if (!Symbol(")")) throw Error();
                    return e;
                }
                if (Symbol("-"))
                {
                    if (pos >= tokens.Count || kinds[pos] != 'n') throw Error();
                    double n = -double.Parse(tokens[pos++], CultureInfo.InvariantCulture);
                    return f => n;
                }
                pos++;
                if (kind == 's') { string s = tok.Substring(1, tok.Length - 2).Replace("''", "'"); return f => s; }
                if (kind == 'n') { double n = double.Parse(tok, CultureInfo.InvariantCulture); return f => n; }
                if (kind == 'w' && !string.Equals(tok, "NULL", StringComparison.OrdinalIgnoreCase)) return f => FieldValue(f, tok);
                pos--;
                throw Error();
            }
        }
    }
}
