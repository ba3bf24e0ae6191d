// Stand-in for Microsoft SQL Server (see SqlServer.java): splits a T-SQL batch into statements and rewrites the
// few T-SQL forms that H2 (MODE=MSSQLServer) lacks. Everything else is handed to H2 as it is.
import java.util.*;
import java.util.function.UnaryOperator;
import java.util.regex.*;

final class TSql {
    /** One token, with the white space and comments in front of it, so that joining the tokens gives the text back. */
    static final class Tok {
        String ws, text;
        final char kind; // w word, s string, q quoted name, n number, p punctuation
        Tok(String ws, String text, char kind) { this.ws = ws; this.text = text; this.kind = kind; }
        boolean is(String w) { return kind == 'w' && text.equalsIgnoreCase(w); }
        boolean isP(String p) { return kind == 'p' && text.equals(p); }
        String name() { return kind == 'q' ? text.substring(1, text.length() - 1).replace("]]", "]") : text; }
    }

    static List<Tok> tokens(String s) {
        List<Tok> out = new ArrayList<>();
        int i = 0, n = s.length();
        while (i < n) {
            int w = i;
            while (i < n) {
                if (Character.isWhitespace(s.charAt(i))) i++;
                else if (s.startsWith("--", i)) { while (i < n && s.charAt(i) != '\n') i++; }
                else if (s.startsWith("/*", i)) { int e = s.indexOf("*/", i + 2); i = e < 0 ? n : e + 2; }
                else break;
            }
            String ws = s.substring(w, i);
            if (i >= n) break;
            char c = s.charAt(i);
            int st = i;
            char kind;
            if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && s.charAt(i + 1) == '\'')) {
                i = s.indexOf('\'', st) + 1;
                while (true) {
                    int e = s.indexOf('\'', i);
                    if (e < 0) { i = n; break; }
                    if (e + 1 < n && s.charAt(e + 1) == '\'') { i = e + 2; continue; }
                    i = e + 1; break;
                }
                kind = 's';
            } else if (c == '[' || c == '"') {
                char end = c == '[' ? ']' : '"';
                i++;
                while (true) {
                    int e = s.indexOf(end, i);
                    if (e < 0) { i = n; break; }
                    if (e + 1 < n && s.charAt(e + 1) == end) { i = e + 2; continue; }
                    i = e + 1; break;
                }
                kind = 'q';
            } else if (Character.isLetter(c) || c == '_' || c == '@' || c == '#') {
                while (i < n && (Character.isLetterOrDigit(s.charAt(i)) || "_@#$".indexOf(s.charAt(i)) >= 0)) i++;
                kind = 'w';
            } else if (Character.isDigit(c)) {
                while (i < n && (Character.isLetterOrDigit(s.charAt(i)) || s.charAt(i) == '.')) i++;
                kind = 'n';
            } else { i++; kind = 'p'; }
            out.add(new Tok(ws, s.substring(st, i), kind));
        }
        return out;
    }

    static String text(List<Tok> t) {
        StringBuilder b = new StringBuilder();
        for (Tok x : t) b.append(b.length() == 0 ? "" : x.ws).append(x.text);
        return b.toString();
    }

    // Words after CREATE/DROP that begin a new statement, and the SET options a batch may carry.
    static final Set<String> OBJECTS = Set.of("TABLE", "VIEW", "INDEX", "UNIQUE", "CLUSTERED", "NONCLUSTERED",
            "DATABASE", "PROCEDURE", "PROC", "FUNCTION", "TRIGGER", "SCHEMA");
    static final Set<String> OPTIONS = Set.of("NOCOUNT", "ANSI_NULLS", "QUOTED_IDENTIFIER", "ANSI_PADDING",
            "ANSI_WARNINGS", "ARITHABORT", "CONCAT_NULL_YIELDS_NULL", "NUMERIC_ROUNDABORT", "DATEFORMAT", "LANGUAGE",
            "FMTONLY", "NO_BROWSETABLE", "TRANSACTION", "XACT_ABORT", "IDENTITY_INSERT");

    /** Splits a batch at ';', at GO lines and where a new statement begins without a separator
     *  ("USE MASTER RESTORE ...", "SELECT * FROM T SET FMTONLY OFF;", a schema script sent as one batch). */
    static List<List<Tok>> split(String sql) {
        List<Tok> t = tokens(sql);
        List<List<Tok>> out = new ArrayList<>();
        List<Tok> cur = new ArrayList<>();
        int depth = 0;
        for (int i = 0; i < t.size(); i++) {
            Tok k = t.get(i), next = i + 1 < t.size() ? t.get(i + 1) : null;
            boolean cut = false, drop = false;
            if (k.isP("(")) depth++;
            else if (k.isP(")")) depth--;
            else if (depth <= 0 && k.isP(";")) cut = drop = true;
            else if (depth <= 0 && k.is("GO") && (i == 0 || k.ws.contains("\n")) && (next == null || next.ws.contains("\n")))
                cut = drop = true;
            else if (depth <= 0 && k.kind == 'w' && !cur.isEmpty() && begins(cur, k, next)) cut = true;
            if (cut && !cur.isEmpty()) { out.add(cur); cur = new ArrayList<>(); }
            if (!drop) cur.add(k);
        }
        if (!cur.isEmpty()) out.add(cur);
        return out;
    }

    private static boolean begins(List<Tok> cur, Tok k, Tok next) {
        String p = cur.get(cur.size() - 1).text.toUpperCase(), n = next == null ? "" : next.text.toUpperCase();
        switch (k.text.toUpperCase()) {
            case "CREATE": case "DROP": return OBJECTS.contains(n);
            case "ALTER": return n.equals("TABLE") || n.equals("DATABASE");
            case "SET": return OPTIONS.contains(n);
            case "DELETE": case "UPDATE": return !p.equals("ON");
            case "SELECT":
                if (Set.of("UNION", "ALL", "EXCEPT", "INTERSECT", "AS").contains(p)) return false;
                return !(cur.get(0).is("INSERT") && find(cur, "VALUES", 0) < 0 && find(cur, "SELECT", 0) < 0);
            case "INSERT": case "USE": case "BACKUP": case "RESTORE": return true;
            default: return false;
        }
    }

    /** Index of a word (or punctuation) at parenthesis depth 0, or -1. */
    static int find(List<Tok> t, String word, int from) {
        int depth = 0;
        for (int i = 0; i < t.size(); i++) {
            Tok k = t.get(i);
            if (k.isP("(")) depth++;
            else if (k.isP(")")) depth--;
            else if (i >= from && depth == 0 && (k.is(word) || k.isP(word))) return i;
        }
        return -1;
    }

    private static final Pattern DMY = Pattern.compile(
            "\\s*(\\d{1,2})/(\\d{1,2})/(\\d{2}|\\d{4})(?:\\s+(\\d{1,2}):(\\d{2})(?::(\\d{2})(\\.\\d{1,3})?)?)?\\s*");

    /** A day/month/year date as SQL Server reads it with a Spanish login (two-digit years up to 49 are 20xx), in
     *  ISO form; null if the text is not such a date. */
    static String isoDate(String s) {
        Matcher m = DMY.matcher(s);
        if (!m.matches()) return null;
        int d = Integer.parseInt(m.group(1)), mo = Integer.parseInt(m.group(2)), y = Integer.parseInt(m.group(3));
        if (d < 1 || d > 31 || mo < 1 || mo > 12) return null;
        if (m.group(3).length() == 2) y += y <= 49 ? 2000 : 1900;
        String r = String.format("%04d-%02d-%02d", y, mo, d);
        if (m.group(4) != null)
            r += String.format(" %02d:%s:%s%s", Integer.parseInt(m.group(4)), m.group(5),
                    m.group(6) == null ? "00" : m.group(6), m.group(7) == null ? "" : m.group(7));
        return r;
    }

    private static boolean isName(Tok t) { return t.kind == 'w' || t.kind == 'q'; }

    // A comparison of a column T.c (or of LEFT(T.c, n) and the like) with a literal: never true when T.c is NULL.
    private static final Pattern REJECTS = Pattern.compile("(?i)(?:(?:LEFT|RIGHT|SUBSTRING|LTRIM|RTRIM|UPPER|LOWER)"
            + "\\(\\s*)?\\[?(\\w+)]?\\.\\[?\\w+]?(?:\\s*,\\s*\\d+)*\\s*\\)?\\s*(?:[<>!]?=|<>|<|>)\\s*(?:N?'[^']*'|[\\d.]+)");

    /** Whether a WHERE clause (up to its GROUP BY, HAVING or ORDER BY) holds, AND-ed at its top, such a comparison
     *  on a column of one of the tables given. */
    private static boolean rejectsNull(List<Tok> w, Set<String> tables) {
        int d = 0, a = 0;
        boolean found = false;
        for (int i = 0; ; i++) {
            Tok k = i < w.size() ? w.get(i) : null;
            if (k == null || d == 0 && (k.is("AND") || k.is("GROUP") || k.is("HAVING") || k.is("ORDER"))) {
                Matcher m = REJECTS.matcher(text(w.subList(a, i)));
                found |= m.matches() && tables.contains(m.group(1).toUpperCase());
                if (k == null || !k.is("AND")) return found;
                a = i + 1;
            } else if (k.isP("(")) d++;
            else if (k.isP(")")) d--;
            else if (d == 0 && k.is("OR")) return false;
        }
    }

    /** The rewrites; schema gives a database name as it is stored (names are case-insensitive in SQL Server). */
    static List<Tok> rewrite(List<Tok> in, UnaryOperator<String> schema) {
        List<Tok> t = new ArrayList<>(in);
        boolean ddl = t.size() > 1 && (t.get(0).is("CREATE") || t.get(0).is("ALTER")) && t.get(1).is("TABLE");
        for (int i = 0; i < t.size(); i++) {
            Tok k = t.get(i);
            // a bit column is kept as TINYINT (and sent back as bit): H2 cannot compare its BOOLEAN with '1'
            if (ddl && isName(k) && k.name().equalsIgnoreCase("bit") && i > 0 && isName(t.get(i - 1))) k.text = "TINYINT";
            if (k.is("COLLATE") && i + 1 < t.size()) { t.remove(i + 1); t.remove(i); i--; continue; }
            if (k.is("@@IDENTITY")) k.text = "SCOPE_IDENTITY()";
            if (k.kind == 's' && k.text.endsWith("'") && k.text.length() > 1) {
                String v = k.text.substring(k.text.indexOf('\'') + 1, k.text.length() - 1);
                String d = isoDate(v);
                if (d != null) k.text = "'" + d + "'";
            }
            // DB..Table and DB.dbo.Table become DB.Table (the database is an H2 schema); dbo.Table becomes Table.
            if (isName(k) && i + 3 < t.size() && t.get(i + 1).isP(".")) {
                Tok b = t.get(i + 2);
                if (b.isP(".") || (isName(b) && b.name().equalsIgnoreCase("dbo") && t.get(i + 3).isP("."))) {
                    if (b.isP(".")) t.remove(i + 2); else { t.remove(i + 2); t.remove(i + 2); }
                    k.text = "[" + schema.apply(k.name()).replace("]", "]]") + "]";
                    continue;
                }
            }
            if (isName(k) && k.name().equalsIgnoreCase("dbo") && i + 2 < t.size() && t.get(i + 1).isP(".")
                    && (i == 0 || !t.get(i - 1).isP("."))) {
                t.get(i + 2).ws = k.ws;
                t.remove(i + 1); t.remove(i); i--;
            }
        }
        // CAST(x AS INT): SQL Server reads '' as 0, H2 refuses it. CAST(x AS DATETIME), CONVERT(DATETIME, x): a
        // computed text is read day first too (a literal is already done above), by the function DMY (SqlServer.dmy).
        for (int i = 0; i + 1 < t.size(); i++)
            if ((t.get(i).is("CAST") || t.get(i).is("CONVERT")) && t.get(i + 1).isP("(")) {
                int end = i + 1, d = 0;
                do d += t.get(end).isP("(") ? 1 : t.get(end).isP(")") ? -1 : 0; while (d > 0 && ++end < t.size());
                if (end >= t.size()) continue;
                boolean cast = t.get(i).is("CAST");
                int b = cast ? i + 2 : i + 4, as = cast ? find(t.subList(b, end), "AS", 0) + b : end;
                String type = cast ? (as >= b && as + 2 == end ? t.get(as + 1).text.toUpperCase() : "")
                        : end > b && t.get(i + 3).isP(",") && find(t.subList(b, end), ",", 0) < 0 ? t.get(i + 2).text.toUpperCase() : "";
                if (type.endsWith("DATETIME") && (as > b + 1 || t.get(b).kind != 's')) {
                    t.add(as, new Tok("", ")", 'p'));
                    t.addAll(b, tokens("DMY("));
                }
                if (!cast || !Set.of("INT", "INTEGER", "BIGINT", "SMALLINT").contains(type)) continue;
                String x = text(t.subList(i + 2, as));
                List<Tok> r = tokens("CASE WHEN RTRIM(" + x + ") = '' THEN 0 ELSE CAST(" + x + " AS " + t.get(as + 1).text + ") END");
                r.get(0).ws = t.get(i).ws;
                t.subList(i, end + 1).clear();
                t.addAll(i, r);
                i += r.size() - 1;
            }
        for (int i = 1; i + 3 < t.size(); i++) { // x BETWEEN '' AND y: (x >= '' AND x <= y), where H2 gives '' the type of x
            int a = i > 2 && t.get(i - 2).isP(".") ? i - 3 : i - 1;
            Tok p = a > 0 ? t.get(a - 1) : null, n = i + 4 < t.size() ? t.get(i + 4) : null; // x, y: a column, a literal
            if (t.get(i).is("BETWEEN") && t.get(i + 2).is("AND") && isName(t.get(i - 1)) && !t.get(i - 1).is("NOT")
                    && (t.get(i + 1).text.equals("''") || t.get(i + 3).text.equals("''")) && p != null
                    && (p.kind == 'w' || p.isP("(")) && (n == null || n.kind == 'w' || n.isP(")"))) {
                String x = text(t.subList(a, i));
                List<Tok> r = tokens("(" + x + " >= " + t.get(i + 1).text + " AND " + x + " <= " + t.get(i + 3).text + ")");
                r.get(0).ws = t.get(a).ws;
                t.subList(a, i + 4).clear();
                t.addAll(a, r);
            }
        }
        // FULL JOIN, which H2 lacks: SQL Server makes it a LEFT JOIN when the WHERE rejects rows whose left side is
        // NULL, that is, has an AND-ed comparison on a column of a table left of the join.
        int where = find(t, "WHERE", 0);
        for (int full = find(t, "FULL", 0); full > 0 && where > full && find(t, "UNION", 0) < 0; full = find(t, "FULL", full + 1)) {
            Set<String> left = new HashSet<>();
            for (int i = 0; i + 1 < full; i++)
                if (t.get(i).is("FROM") || t.get(i).is("JOIN")) {
                    int j = i + 1;
                    while (j + 2 < full && t.get(j + 1).isP(".")) j += 2;
                    left.add(t.get(j).name().toUpperCase());
                }
            if (rejectsNull(t.subList(where + 1, t.size()), left)) t.get(full).text = "LEFT";
        }
        int order = find(t, "ORDER", 0);
        if (find(t, "UNION", 0) > 0 && order > 0) // ORDER BY T.col after a UNION names the output column col
            for (int i = order; i + 2 < t.size(); )
                if (isName(t.get(i)) && t.get(i + 1).isP(".") && isName(t.get(i + 2))) {
                    t.get(i + 2).ws = t.get(i).ws;
                    t.remove(i); t.remove(i);
                } else i++;
        int from;
        if (t.size() > 2 && t.get(0).is("DELETE") && !t.get(1).is("FROM") && (from = find(t, "FROM", 1)) > 0) {
            // DELETE T FROM T JOIN ... WHERE ...
            String target = text(t.subList(1, from));
            return tokens("DELETE FROM " + target + " WHERE _ROWID_ IN (SELECT " + target + "._ROWID_ FROM "
                    + text(t.subList(from + 1, t.size())) + ")");
        }
        int set;
        if (t.get(0).is("UPDATE") && (set = find(t, "SET", 1)) > 0 && (from = find(t, "FROM", set)) > 0) {
            // UPDATE T SET c = e, ... FROM T JOIN ... WHERE ...
            String target = text(t.subList(1, set));
            List<List<Tok>> parts = new ArrayList<>();
            int a = set + 1, d = 0;
            for (int i = a; i < from; i++) {
                Tok x = t.get(i);
                if (x.isP("(")) d++;
                else if (x.isP(")")) d--;
                else if (d == 0 && x.isP(",")) { parts.add(t.subList(a, i)); a = i + 1; }
            }
            parts.add(t.subList(a, from));
            StringBuilder sel = new StringBuilder(), upd = new StringBuilder();
            for (int n = 1; n <= parts.size(); n++) {
                List<Tok> as = parts.get(n - 1);
                int eq = 0;
                while (!as.get(eq).isP("=")) eq++;
                sel.append(", ").append(text(as.subList(eq + 1, as.size()))).append(" AS V").append(n).append("__");
                upd.append(n > 1 ? ", " : "").append(as.get(eq - 1).text).append(" = S__.V").append(n).append("__");
            }
            return tokens("MERGE INTO " + target + " USING (SELECT " + target + "._ROWID_ AS R__" + sel + " FROM "
                    + text(t.subList(from + 1, t.size())) + ") S__ ON " + target + "._ROWID_ = S__.R__"
                    + " WHEN MATCHED THEN UPDATE SET " + upd);
        }
        int into;
        if (t.get(0).is("SELECT") && (into = find(t, "INTO", 1)) > 0 && (from = find(t, "FROM", into)) > 0)
            return tokens("CREATE TABLE " + text(t.subList(into + 1, from)) + " AS SELECT "
                    + text(t.subList(1, into)) + " FROM " + text(t.subList(from + 1, t.size())));
        return t;
    }
}
