// Part of the QboServer stand-in: the online accounting service's query language, as the
// program sends it:
//   SELECT * | COUNT(*) | Field, Field FROM Entity
//     [WHERE Field op value [AND ...]]   op: = != < > <= >= LIKE ('%' wildcard) IN ('a','b')
//     [ORDERBY Field [ASC|DESC], ...] [STARTPOSITION n] [MAXRESULTS n]
// Values are 'quoted' (\' and \\ escapes) or bare (True, 12). Fields may be dotted (MetaData.CreateTime).
// Like the service, OR is refused, STARTPOSITION counts from 1 and MAXRESULTS defaults to 100
// (at most 1000).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace QboServer
{
    public static class Query
    {
        private class Token
        {
            public string Text;
            public bool Quoted;
            public bool Is(string word) => !Quoted && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);
        }

        private class Condition
        {
            public string Field, Op;
            public List<string> Values = new List<string>();
        }

        public static XElement Run(XElement company, string text)
        {
            var tokens = Tokenize(text ?? "");
            int pos = 0;
            Func<Token> peek = () => pos < tokens.Count ? tokens[pos] : null;
            Func<Token> next = () =>
            {
                if (pos >= tokens.Count) throw Parse("Unexpected end of query: " + text);
                return tokens[pos++];
            };
            Action<string> expect = word =>
            {
                Token t = next();
                if (!t.Is(word)) throw Parse("Expected " + word + " but found '" + t.Text + "'");
            };

            expect("select");
            bool count = false;
            List<string> fields = null;
            if (peek()?.Is("count") == true && pos + 1 < tokens.Count && tokens[pos + 1].Is("("))
            {
                next(); expect("("); expect("*"); expect(")");
                count = true;
            }
            else if (peek()?.Is("*") == true) next();
            else
            {
                fields = new List<string> { Word(next()) };
                while (peek()?.Is(",") == true) { next(); fields.Add(Word(next())); }
            }
            expect("from");
            string entityWord = Word(next());
            string entity = Api.Canonical(entityWord);
            if (entity == null)
                throw new FaultException("4001", "Invalid query", "QueryValidationError: Invalid entity " + entityWord);

            var conditions = new List<Condition>();
            var order = new List<Tuple<string, bool>>();
            int start = 1, max = 100;
            if (peek()?.Is("where") == true)
            {
                next();
                conditions.Add(ReadCondition(next, peek));
                while (peek() != null && (peek().Is("and") || peek().Is("or")))
                {
                    if (next().Is("or")) throw Parse("OR operation is not supported");
                    conditions.Add(ReadCondition(next, peek));
                }
            }
            while (peek() != null)
            {
                Token t = next();
                if (t.Is("orderby"))
                {
                    do
                    {
                        string field = Word(next());
                        bool desc = false;
                        if (peek()?.Is("desc") == true) { next(); desc = true; }
                        else if (peek()?.Is("asc") == true) next();
                        order.Add(Tuple.Create(field, desc));
                    } while (peek()?.Is(",") == true && next() != null);
                }
                else if (t.Is("startposition")) start = Number(next());
                else if (t.Is("maxresults")) max = Math.Min(Number(next()), 1000);
                else throw Parse("Unexpected '" + t.Text + "'");
            }

            // Matching runs in memory over the company element's children that carry the entity's
            // name, and any field may be filtered or sorted on, whereas the service refuses fields
            // that it does not mark as filterable or sortable.
            var matches = company.Elements(Api.Ns + entity).Where(e => conditions.All(c => Holds(e, c))).ToList();
            var response = new XElement(Api.Ns + "QueryResponse");
            if (count)
            {
                response.Add(new XAttribute("totalCount", matches.Count));
                return response;
            }
            IEnumerable<XElement> rows = matches;
            foreach (var o in Enumerable.Reverse(order))
            {
                var key = o.Item1;
                rows = o.Item2 ? rows.OrderByDescending(e => Value(e, key), Comparer) : rows.OrderBy(e => Value(e, key), Comparer);
            }
            var page = rows.Skip(Math.Max(start, 1) - 1).Take(max).Select(e => Project(e, fields)).ToList();
            response.Add(new XAttribute("startPosition", Math.Max(start, 1)), new XAttribute("maxResults", page.Count),
                new XAttribute("totalCount", matches.Count), page);
            return response;
        }

        private static Condition ReadCondition(Func<Token> next, Func<Token> peek)
        {
            var c = new Condition { Field = Word(next()) };
            Token op = next();
            if (op.Quoted) throw Parse("Expected an operator after " + c.Field);
            c.Op = op.Text.ToLowerInvariant();
            if (c.Op == "in")
            {
                if (!next().Is("(")) throw Parse("Expected ( after IN");
                do c.Values.Add(next().Text); while (next().Is(","));
            }
            else if (new[] { "=", "!=", "<>", "<", ">", "<=", ">=", "like" }.Contains(c.Op))
                c.Values.Add(next().Text);
            else throw Parse("Unknown operator '" + op.Text + "'");
            return c;
        }

        private static bool Holds(XElement e, Condition c)
        {
            string v = Value(e, c.Field);
            if (c.Op == "!=" || c.Op == "<>") return v == null || Comparer.Compare(v, c.Values[0]) != 0;
            if (v == null) return false;
            switch (c.Op)
            {
                case "=": return Comparer.Compare(v, c.Values[0]) == 0;
                case "<": return Comparer.Compare(v, c.Values[0]) < 0;
                case ">": return Comparer.Compare(v, c.Values[0]) > 0;
                case "<=": return Comparer.Compare(v, c.Values[0]) <= 0;
                case ">=": return Comparer.Compare(v, c.Values[0]) >= 0;
                case "in": return c.Values.Any(x => Comparer.Compare(v, x) == 0);
                default:
                    string pattern = "^" + string.Join(".*", c.Values[0].Split('%').Select(Regex.Escape)) + "$";
                    return Regex.IsMatch(v, pattern, RegexOptions.IgnoreCase | RegexOptions.Singleline);
            }
        }

        /// <summary>The text of a (dotted) field, matched without regard to case; null when absent.</summary>
        private static string Value(XElement e, string field)
        {
            XElement at = e;
            foreach (string part in field.Split('.'))
            {
                at = at.Elements().FirstOrDefault(x => string.Equals(x.Name.LocalName, part, StringComparison.OrdinalIgnoreCase));
                if (at == null) return null;
            }
            return at.Value;
        }

        private static XElement Project(XElement e, List<string> fields)
        {
            if (fields == null) return new XElement(e);
            string[] always = { "Id", "SyncToken", "MetaData" };
            return new XElement(e.Name, new XAttribute("sparse", "true"),
                e.Elements().Where(x => always.Contains(x.Name.LocalName) ||
                    fields.Any(f => string.Equals(f, x.Name.LocalName, StringComparison.OrdinalIgnoreCase))));
        }

        /// <summary>Numbers compare as numbers, everything else as text without regard to case.</summary>
        private static readonly IComparer<string> Comparer = Comparer<string>.Create((a, b) =>
        {
            if (a == null || b == null) return a == null ? (b == null ? 0 : -1) : 1;
            if (decimal.TryParse(a, NumberStyles.Number, CultureInfo.InvariantCulture, out decimal x) &&
                decimal.TryParse(b, NumberStyles.Number, CultureInfo.InvariantCulture, out decimal y))
                return x.CompareTo(y);
            return string.Compare(a, b, StringComparison.OrdinalIgnoreCase);
        });

        private static string Word(Token t)
        {
            if (t.Quoted || !Regex.IsMatch(t.Text, @"^[A-Za-z_][\w.]*$")) throw Parse("Expected a name but found '" + t.Text + "'");
            return t.Text;
        }

        private static int Number(Token t)
        {
            if (t.Quoted || !int.TryParse(t.Text, out int n)) throw Parse("Expected a number but found '" + t.Text + "'");
            return n;
        }

        private static FaultException Parse(string detail) =>
            new FaultException("4000", "Error parsing query", "QueryParserError: " + detail);

        private static List<Token> Tokenize(string text)
        {
            var tokens = new List<Token>();
            int i = 0;
            while (i < text.Length)
            {
                char c = text[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '\'')
                {
                    var sb = new StringBuilder();
                    for (i++; ; i++)
                    {
                        if (i >= text.Length) throw Parse("Unterminated string in " + text);
                        if (text[i] == '\\' && i + 1 < text.Length) sb.Append(text[++i]);
                        else if (text[i] == '\'') { i++; break; }
                        else sb.Append(text[i]);
                    }
                    tokens.Add(new Token { Text = sb.ToString(), Quoted = true });
                }
                else if ("<>!".IndexOf(c) >= 0 && i + 1 < text.Length && (text[i + 1] == '=' || (c == '<' && text[i + 1] == '>')))
                {
                    tokens.Add(new Token { Text = text.Substring(i, 2) });
                    i += 2;
                }
                else if ("=<>(),*".IndexOf(c) >= 0)
                {
                    tokens.Add(new Token { Text = c.ToString() });
                    i++;
                }
                else
                {
                    int s = i;
                    while (i < text.Length && (char.IsLetterOrDigit(text[i]) || "_.:-".IndexOf(text[i]) >= 0)) i++;
                    if (i == s) throw Parse("Unexpected character '" + c + "'");
                    tokens.Add(new Token { Text = text.Substring(s, i - s) });
                }
            }
            return tokens;
        }
    }
}
