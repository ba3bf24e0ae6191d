// Stand-in for Microsoft SQL Server, the program's named SQL Server instance that it reaches through
// System.Data.SqlClient. A small TDS 7.4 server that hands every statement to H2 in its SQL Server mode, with one H2
// file database in the data folder given on the command line; each SQL Server database is one H2 schema. It also
// answers the SQL Browser (UDP 1434) for the instance, with its TCP port.
// Usage: java -cp classes:/usr/share/java/h2.jar SqlServer <data folder> [tcp port, default 14330]
import java.io.*;
import java.math.*;
import java.net.*;
import java.nio.charset.*;
import java.nio.file.*;
import java.sql.*;
import java.time.*;
import java.util.*;
import java.util.regex.*;

public final class SqlServer {
    static final String INSTANCE = "QUAVORIA";
    static String url;
    static int port;

    public static void main(String[] args) throws Exception {
        port = args.length > 1 ? Integer.parseInt(args[1]) : 14330;
        url = "jdbc:h2:file:" + new File(args[0], "sqlserver").getAbsolutePath() + ";MODE=MSSQLServer;"
                + "DATABASE_TO_UPPER=FALSE;CASE_INSENSITIVE_IDENTIFIERS=TRUE;IGNORECASE=TRUE;DEFAULT_LOCK_TIMEOUT=30000";
        Connection keep = DriverManager.getConnection(url, "sa", ""); // keeps the database open between sessions
        try (Statement s = keep.createStatement()) {
            s.execute("CREATE SCHEMA IF NOT EXISTS master");
            s.execute("CREATE OR REPLACE VIEW master.sysdatabases AS SELECT SCHEMA_NAME AS name, CASE SCHEMA_NAME WHEN "
                    + "'master' THEN 1 ELSE 4 + ROW_NUMBER() OVER (ORDER BY SCHEMA_NAME) END AS dbid FROM "
                    + "INFORMATION_SCHEMA.SCHEMATA WHERE SCHEMA_NAME NOT IN ('INFORMATION_SCHEMA', 'PUBLIC')"); // 1-4 system
            s.execute("CREATE ALIAS IF NOT EXISTS master.ISNUMERIC FOR \"SqlServer.isNumeric\""); // found through the search path
            s.execute("CREATE ALIAS IF NOT EXISTS master.DMY FOR \"SqlServer.dmy\"");
        }
        try {
            DatagramSocket ds = new DatagramSocket(1434, InetAddress.getLoopbackAddress());
            Thread b = new Thread(() -> browser(ds));
            b.setDaemon(true);
            b.start();
        } catch (SocketException e) {
            System.err.println("SQL Browser (UDP 1434) not available: " + e);
        }
        ServerSocket ss = new ServerSocket(port, 50, InetAddress.getLoopbackAddress());
        System.out.println("SqlServer listening on 127.0.0.1:" + port);
        int spid = 51;
        while (true) {
            Socket so = ss.accept();
            so.setTcpNoDelay(true);
            new Thread(new Session(so, spid++)).start();
        }
    }

    /** T-SQL ISNUMERIC, which H2 lacks. */
    public static int isNumeric(String s) {
        return s != null && s.trim().matches("[+-]?(\\d+\\.?\\d*|\\.\\d+)([eE][+-]?\\d+)?") ? 1 : 0;
    }

    /** A day/month/year text as SQL Server reads it with a Spanish login, in ISO form; any other text as it is. */
    public static String dmy(String s) {
        String d = s == null ? null : TSql.isoDate(s);
        return d == null ? s : d;
    }

    /** SQL Browser: answers CLNT_UCAST_INST for the instance, and the list requests, with the TCP port. */
    static void browser(DatagramSocket ds) {
        try {
            byte[] in = new byte[1024];
            while (true) {
                DatagramPacket p = new DatagramPacket(in, in.length);
                ds.receive(p);
                int t = in[0];
                String asked = new String(in, 1, Math.max(0, p.getLength() - 1), StandardCharsets.US_ASCII).replace("\0", "");
                if (t == 2 || t == 3 || (t == 4 && asked.equalsIgnoreCase(INSTANCE))) {
                    byte[] r = ("ServerName;" + InetAddress.getLocalHost().getHostName() + ";InstanceName;" + INSTANCE
                            + ";IsClustered;No;Version;15.0.2000.5;tcp;" + port + ";;").getBytes(StandardCharsets.US_ASCII);
                    byte[] o = new byte[r.length + 3];
                    o[0] = 5;
                    o[1] = (byte) r.length;
                    o[2] = (byte) (r.length >> 8);
                    System.arraycopy(r, 0, o, 3, r.length);
                    ds.send(new DatagramPacket(o, o.length, p.getSocketAddress()));
                }
            }
        } catch (IOException e) {
            System.err.println("SQL Browser stopped: " + e);
        }
    }

    /** A growable little-endian byte buffer for the token stream. */
    static final class Buf {
        byte[] a = new byte[8192];
        int n;
        void b(int v) { if (n == a.length) a = Arrays.copyOf(a, n * 2); a[n++] = (byte) v; }
        void u16(int v) { b(v); b(v >> 8); }
        void u32(long v) { u16((int) v); u16((int) (v >> 16)); }
        void u64(long v) { u32(v); u32(v >> 32); }
        void bytes(byte[] v) { for (byte x : v) b(x); }
        void chars(String s) { for (int i = 0; i < s.length(); i++) u16(s.charAt(i)); }
        void bv(String s) { b(s.length()); chars(s); }
        void usv(String s) { u16(s.length()); chars(s); }
        int mark() { int m = n; u16(0); return m; } // a token's length, filled in by end()
        void end(int m) { a[m] = (byte) (n - m - 2); a[m + 1] = (byte) ((n - m - 2) >> 8); }
    }

    /** Reads a request's payload. */
    static final class In {
        final byte[] a;
        int p;
        In(byte[] a) { this.a = a; }
        int b() { return a[p++] & 0xff; }
        int u16() { return b() | b() << 8; }
        long u32() { return (u16() | (long) u16() << 16); }
        long u64() { return u32() | u32() << 32; }
        byte[] take(int n) { byte[] r = Arrays.copyOfRange(a, p, p + n); p += n; return r; }
        String chars(int n) { return new String(take(n * 2), StandardCharsets.UTF_16LE); }
        void skipHeaders() { int n = (int) u32(); p += n - 4; } // ALL_HEADERS (transaction descriptor ...)
        long u32At(int off) { p = off; return u32(); }
        String strAt(int off) { p = off; int at = u16(), n = u16(); return new String(a, at, n * 2, StandardCharsets.UTF_16LE); }
    }

    static final class Col {
        String name, schema, table, base;
        char kind; // i int, b bit, d decimal, f float, t datetime, s nvarchar, x varbinary
        int size, prec, scale;
        boolean identity, key, max;
    }

    static final byte[] COLLATION = {0x0a, 0x0c, (byte) 0xd0, 0x00, 0x00}; // Modern_Spanish_CI_AS
    static final int DONE = 0xfd, DONEPROC = 0xfe, DONEINPROC = 0xff;
    static final int MORE = 1, ERROR = 2, COUNT = 0x10, ATTN = 0x20;
    static final LocalDate BASE = LocalDate.of(1900, 1, 1);
    static final Object EMPTY = new Object(), COMPARED = new Object();

    static final class Session implements Runnable {
        final Socket so;
        final int spid;
        InputStream in;
        OutputStream out;
        int packetSize = 4096, msgType, msgStatus;
        Connection db;
        String loginDb = "master", curDb = "master";
        boolean fmtOnly, browse;
        long tx;
        final Buf o = new Buf();
        final Map<String, Set<String>> keys = new HashMap<>();

        Session(Socket so, int spid) { this.so = so; this.spid = spid; }

        public void run() {
            try (Socket s = so) {
                in = new BufferedInputStream(s.getInputStream());
                out = new BufferedOutputStream(s.getOutputStream());
                db = DriverManager.getConnection(url, "sa", "");
                h2("SET SCHEMA_SEARCH_PATH master");
                while (true) {
                    byte[] m = read();
                    if (m == null) break;
                    try {
                        if ((msgStatus & 0x18) != 0 && msgType != 6) reset((msgStatus & 0x10) == 0);
                        switch (msgType) {
                            case 0x12: prelogin(); break;
                            case 0x10: if (!login(new In(m))) { send(); return; } break;
                            case 0x01: { In r = new In(m); r.skipHeaders(); batch(r.chars((m.length - r.p) / 2), null, false); break; }
                            case 0x03: rpc(new In(m)); break;
                            case 0x0e: transaction(new In(m)); break;
                            case 0x06: done(DONE, ATTN, 0, 0); break;
                            default: error(50000, "Unsupported TDS message " + msgType); done(DONE, ERROR, 0, 0);
                        }
                    } catch (SQLException e) {
                        error(number(e), message(e));
                        done(DONE, ERROR, 0, 0);
                    }
                    send();
                }
            } catch (Exception e) {
                if (!(e instanceof EOFException || e instanceof SocketException)) e.printStackTrace();
            } finally {
                try { if (db != null) db.close(); } catch (SQLException e) { /* closing */ }
            }
        }

        byte[] read() throws IOException {
            ByteArrayOutputStream m = new ByteArrayOutputStream();
            byte[] h = new byte[8];
            boolean first = true;
            while (true) {
                if (in.readNBytes(h, 0, 8) < 8) return null;
                if (first) { msgType = h[0]; msgStatus = h[1]; first = false; }
                int len = (h[2] & 0xff) << 8 | (h[3] & 0xff);
                byte[] d = in.readNBytes(len - 8);
                if (d.length < len - 8) return null;
                m.write(d);
                if ((h[1] & 1) != 0) return m.toByteArray();
            }
        }

        void send() throws IOException {
            int max = packetSize - 8, id = 1;
            for (int p = 0; p < o.n || p == 0; p += max) {
                int len = Math.min(max, o.n - p);
                boolean last = p + len >= o.n;
                out.write(new byte[]{4, (byte) (last ? 1 : 0), (byte) ((len + 8) >> 8), (byte) (len + 8),
                        (byte) (spid >> 8), (byte) spid, (byte) id++, 0});
                out.write(o.a, p, len);
                if (last) break;
            }
            out.flush();
            o.n = 0;
        }

        void reset(boolean rollback) throws SQLException {
            if (rollback && tx != 0) { db.rollback(); db.setAutoCommit(true); tx = 0; }
            fmtOnly = browse = false;
            if (schema(loginDb) != null) use(loginDb);
        }

        void prelogin() {
            int[][] opts = {{0, 6}, {1, 1}, {2, 1}, {3, 0}, {4, 1}}; // version, encryption, instance, thread id, MARS
            int off = opts.length * 5 + 1;
            for (int[] op : opts) { o.b(op[0]); o.b(off >> 8); o.b(off); o.b(op[1] >> 8); o.b(op[1]); off += op[1]; }
            o.b(0xff);
            o.bytes(new byte[]{15, 0, 0x07, (byte) 0xd0, 0, 0}); // 15.0.2000
            o.b(2); // ENCRYPT_NOT_SUP
            o.b(0);
            o.b(0);
        }

        boolean login(In r) throws SQLException {
            packetSize = (int) r.u32At(8);
            String dbName = r.strAt(68);
            if (dbName.isEmpty()) dbName = "master";
            String found = schema(dbName);
            if (found == null) {
                error(4060, "Cannot open database \"" + dbName + "\" requested by the login. The login failed.");
                error(18456, "Login failed for user '" + r.strAt(40) + "'.");
                done(DONE, ERROR, 0, 0);
                return false;
            }
            loginDb = found;
            use(found);
            envchange(2, "Español", "us_english");
            int m = envStart(7);
            o.b(5); o.bytes(COLLATION); o.b(0);
            o.end(m);
            envchange(4, "" + packetSize, "" + packetSize);
            o.b(0xad);
            m = o.mark();
            o.b(1);
            o.bytes(new byte[]{0x74, 0, 0, 4});
            o.bv("Microsoft SQL Server");
            o.bytes(new byte[]{15, 0, 0x07, (byte) 0xd0});
            o.end(m);
            done(DONE, 0, 0, 0);
            return true;
        }

        int envStart(int type) { o.b(0xe3); int m = o.mark(); o.b(type); return m; }

        void envchange(int type, String nw, String old) { int m = envStart(type); o.bv(nw); o.bv(old); o.end(m); }

        void done(int token, int status, int cmd, long count) {
            o.b(token); o.u16(status); o.u16(cmd); o.u64(count);
        }

        void error(int number, String msg) {
            o.b(0xaa);
            int m = o.mark();
            o.u32(number); o.b(1); o.b(number == 18456 ? 14 : 16);
            o.usv(msg.length() > 4000 ? msg.substring(0, 4000) : msg);
            o.bv(INSTANCE); o.bv(""); o.u32(1);
            o.end(m);
        }

        /** The database (H2 schema) with this name in any case, or null. */
        String schema(String name) throws SQLException {
            try (PreparedStatement p = db.prepareStatement("SELECT name FROM master.sysdatabases WHERE name = ?")) {
                p.setString(1, name);
                ResultSet rs = p.executeQuery();
                return rs.next() ? rs.getString(1) : null;
            }
        }

        void use(String name) throws SQLException {
            String s = schema(name);
            if (s == null) throw new SQLException("Database '" + name + "' does not exist. Make sure that the name is entered correctly.", "MSSQL", 911);
            db.setSchema(s);
            envchange(1, s, curDb);
            curDb = s;
        }

        void transaction(In r) throws SQLException {
            r.skipHeaders();
            int type = r.u16();
            if (type == 5) { // begin
                db.setAutoCommit(false);
                tx = System.nanoTime();
                int m = envStart(8); o.b(8); o.u64(tx); o.b(0); o.end(m);
            } else if (type == 7 || type == 8) { // commit, rollback
                if (type == 7) db.commit(); else db.rollback();
                db.setAutoCommit(true);
                int m = envStart(type == 7 ? 9 : 10); o.b(0); o.b(8); o.u64(tx); o.end(m);
                tx = 0;
            } else { error(50000, "Unsupported transaction request " + type); done(DONE, ERROR, 0, 0); return; }
            done(DONE, 0, 0, 0);
        }

        void rpc(In r) {
            r.skipHeaders();
            int len = r.u16();
            String proc = len == 0xffff ? (r.u16() == 10 ? "sp_executesql" : "?") : r.chars(len);
            r.u16(); // option flags
            Map<String, Object> params = new HashMap<>();
            String sql = null;
            try {
                for (int i = 0; r.p < r.a.length; i++) {
                    String name = r.chars(r.b()).toLowerCase();
                    r.b(); // status
                    Object v = value(r);
                    if (i == 0) sql = (String) v;
                    else if (i > 1) params.put(name, v);
                }
            } catch (RuntimeException e) {
                error(50000, "Unsupported RPC parameter: " + e);
                done(DONEPROC, ERROR, 0, 0);
                return;
            }
            if (!proc.equalsIgnoreCase("sp_executesql") || sql == null) {
                error(2812, "Could not find stored procedure '" + proc + "'.");
                done(DONEPROC, ERROR, 0, 0);
                return;
            }
            boolean ok = batch(sql, params, true);
            o.b(0x79); o.u32(0); // return status
            done(DONEPROC, ok ? 0 : ERROR, 0, 0);
        }

        /** An RPC parameter's TYPE_INFO and value, as a Java value. */
        Object value(In r) {
            int type = r.b();
            switch (type) {
                case 0x26: case 0x68: case 0x6d: case 0x6e: case 0x6f: { // intn, bitn, fltn, moneyn, datetimn
                    r.b();
                    int n = r.b();
                    if (n == 0) return null;
                    long v = n == 1 ? r.b() : n == 2 ? (short) r.u16() : n == 4 ? (int) r.u32() : r.u64();
                    if (type == 0x68) return v != 0;
                    if (type == 0x6d) return n == 4 ? (double) Float.intBitsToFloat((int) v) : Double.longBitsToDouble(v);
                    if (type == 0x6e) return BigDecimal.valueOf(n == 4 ? v : (v << 32 | v >>> 32) , 4);
                    if (type == 0x6f) {
                        if (n == 4) return BASE.plusDays(v & 0xffff).atStartOfDay().plusMinutes(v >>> 16 & 0xffff);
                        return BASE.plusDays((int) v).atStartOfDay().plusNanos(Math.round((v >>> 32) / 0.3) * 1_000_000L);
                    }
                    return v;
                }
                case 0x6a: case 0x6c: { // decimal, numeric
                    r.b(); r.b();
                    int scale = r.b(), n = r.b();
                    if (n == 0) return null;
                    boolean pos = r.b() == 1;
                    byte[] m = r.take(n - 1);
                    byte[] be = new byte[m.length + 1];
                    for (int i = 0; i < m.length; i++) be[m.length - i] = m[i];
                    BigDecimal d = new BigDecimal(new BigInteger(be), scale);
                    return pos ? d : d.negate();
                }
                case 0xe7: case 0xef: case 0xa7: case 0xaf: case 0xa5: case 0xad: { // (n)(var)char, (var)binary
                    int max = r.u16();
                    if (type != 0xa5 && type != 0xad) r.take(5);
                    byte[] v;
                    if (max == 0xffff) { // PLP
                        if (r.u64() == -1L) return null;
                        ByteArrayOutputStream b = new ByteArrayOutputStream();
                        for (int c; (c = (int) r.u32()) != 0; ) b.writeBytes(r.take(c));
                        v = b.toByteArray();
                    } else {
                        int n = r.u16();
                        if (n == 0xffff) return null;
                        v = r.take(n);
                    }
                    return text(type, v);
                }
                case 0x22: case 0x23: case 0x63: { // image, text, ntext
                    r.u32();
                    if (type != 0x22) r.take(5);
                    long n = r.u32();
                    return n == 0xffffffffL ? null : text(type, r.take((int) n));
                }
                default: throw new IllegalArgumentException("type 0x" + Integer.toHexString(type));
            }
        }

        static Object text(int type, byte[] v) {
            if (type == 0xe7 || type == 0xef || type == 0x63) return new String(v, StandardCharsets.UTF_16LE);
            if (type == 0xa7 || type == 0xaf || type == 0x23) return new String(v, Charset.forName("windows-1252"));
            return v;
        }

        /** Runs a batch, statement by statement (an error ends its statement, not the batch, as SQL Server does for
         *  most errors). Returns false if any statement failed. */
        boolean batch(String sql, Map<String, Object> params, boolean inProc) {
            List<List<TSql.Tok>> sts = TSql.split(sql);
            int token = inProc ? DONEINPROC : DONE, last = -1;
            boolean ok = true;
            for (List<TSql.Tok> st : sts) {
                int mark = o.n;
                try {
                    statement(st, params, token);
                } catch (SQLException | RuntimeException e) {
                    o.n = mark;
                    SQLException s = e instanceof SQLException ? (SQLException) e : new SQLException(e.toString());
                    error(number(s), message(s));
                    done(token, MORE | ERROR, 0, 0);
                    ok = false;
                }
                last = o.n - 13;
            }
            if (last < 0) done(token, 0, 0, 0);
            else if (!inProc) o.a[last + 1] &= ~MORE;
            return ok;
        }

        static int number(SQLException e) {
            if ("MSSQL".equals(e.getSQLState())) return e.getErrorCode();
            switch (e.getErrorCode()) {
                case 42101: case 42102: case 42103: case 42104: case 90079: return 208; // invalid object name
                case 42122: return 207;   // invalid column name
                case 23505: return 2627;  // duplicate key
                case 23502: return 515;   // NULL not allowed
                case 23503: case 23506: return 547; // foreign key
                case 22001: return 8152;  // string or binary data would be truncated
                case 42000: case 42001: return 102; // syntax
                default: return 50000;
            }
        }

        static String message(SQLException e) {
            String m = String.valueOf(e.getMessage());
            int i = m.indexOf("; SQL statement:");
            return i > 0 ? m.substring(0, i) : m;
        }

        void statement(List<TSql.Tok> st, Map<String, Object> params, int token) throws SQLException {
            String v = st.get(0).text.toUpperCase(), w2 = st.size() > 1 ? st.get(1).text.toUpperCase() : "";
            if (v.equals("SET")) {
                boolean on = st.size() > 2 && st.get(2).is("ON");
                if (w2.equals("FMTONLY")) fmtOnly = on;
                if (w2.equals("NO_BROWSETABLE")) browse = on;
                done(token, MORE, 0, 0);
                return;
            }
            if (v.equals("USE")) { use(st.get(1).name()); done(token, MORE, 0, 0); return; }
            if ((v.equals("CREATE") || v.equals("DROP")) && w2.equals("DATABASE")) {
                String name = st.get(2).name(), found = schema(name);
                if (v.equals("CREATE") && found != null)
                    throw new SQLException("Database '" + name + "' already exists. Choose a different database name.", "MSSQL", 1801);
                if (v.equals("DROP") && found == null)
                    throw new SQLException("Cannot drop the database '" + name + "', because it does not exist or you do not have permission.", "MSSQL", 3701);
                h2(v.equals("CREATE") ? "CREATE SCHEMA " + quote(name) : "DROP SCHEMA " + quote(found) + " CASCADE");
                done(token, MORE, 0, 0);
                return;
            }
            if (v.equals("BACKUP") || v.equals("RESTORE")) { backup(st, token); return; }
            List<TSql.Tok> t = TSql.rewrite(st, n -> { try { String s = schema(n); return s == null ? n : s; } catch (SQLException e) { return n; } });
            List<Object> binds = new ArrayList<>();
            boolean assign = v.equals("INSERT") || v.equals("UPDATE"), query = v.equals("SELECT") || v.equals("DELETE");
            for (int i = 0; i < t.size(); i++) {
                TSql.Tok k = t.get(i), a = t.get(Math.max(i - 1, 0)), z = t.get(Math.min(i + 1, t.size() - 1));
                if (params != null && k.kind == 'w' && k.text.startsWith("@") && params.containsKey(k.text.toLowerCase())) {
                    binds.add(params.get(k.text.toLowerCase()));
                    k.text = "?";
                } else if (k.kind == 's' && (k.text.equals("''") || k.text.equalsIgnoreCase("N''")) && (assign || query
                        && (a.kind == 'p' && "=<>".contains(a.text) || z.kind == 'p' && "=<>!".contains(z.text)))) {
                    binds.add(assign ? EMPTY : COMPARED); // typed below by the column it goes to or is compared with
                    k.text = "?";
                }
            }
            try (PreparedStatement ps = db.prepareStatement(TSql.text(t))) {
                ParameterMetaData pm = binds.isEmpty() ? null : ps.getParameterMetaData();
                for (int i = 0; i < binds.size(); i++) {
                    Object b = binds.get(i);
                    String type = pm.getParameterTypeName(i + 1);
                    // '' into a number, bit or date column is 0 or 1900-01-01 in SQL Server; H2 refuses it
                    if (b == EMPTY) b = Set.of("TINYINT", "SMALLINT", "INTEGER", "BIGINT", "DOUBLE PRECISION", "REAL",
                            "NUMERIC", "BOOLEAN").contains(type) ? (Object) 0 : type.startsWith("TIMESTAMP") ? "1900-01-01" : "";
                    // compared with an int or float, it is 0 too (H2 sums floats as DECFLOAT); with a decimal, an error
                    if (b == COMPARED) b = Set.of("TINYINT", "SMALLINT", "INTEGER", "BIGINT", "DOUBLE PRECISION", "REAL",
                            "DECFLOAT").contains(type) ? (Object) 0 : "";
                    // a day/month/year string becomes a date unless it goes to (or is compared with) a text column
                    if (b instanceof String && TSql.isoDate((String) b) != null && !type.equals("VARCHAR_IGNORECASE")
                            && !type.equals("CHARACTER")) b = TSql.isoDate((String) b);
                    if (b instanceof LocalDateTime) ps.setTimestamp(i + 1, Timestamp.valueOf((LocalDateTime) b));
                    else ps.setObject(i + 1, b);
                }
                if (fmtOnly) {
                    ResultSetMetaData md = ps.getMetaData();
                    if (md != null) columns(md);
                    done(token, MORE, 0, 0);
                    return;
                }
                if (ps.execute()) {
                    try (ResultSet rs = ps.getResultSet()) { result(rs, token); }
                } else {
                    int cmd = v.equals("INSERT") ? 0xc3 : v.equals("DELETE") ? 0xc4 : v.equals("UPDATE") ? 0xc5 : 0;
                    done(token, MORE | (cmd != 0 ? COUNT : 0), cmd, cmd != 0 ? ps.getUpdateCount() : 0);
                }
            }
        }

        static String quote(String name) { return "\"" + name.replace("\"", "\"\"") + "\""; }

        void h2(String sql) throws SQLException { try (Statement s = db.createStatement()) { s.execute(sql); } }

        /** BACKUP DATABASE x TO DISK='f' writes the database's script to f; RESTORE FILELISTONLY FROM DISK='f' lists
         *  its files; RESTORE DATABASE x FROM DISK='f' ... loads it again. */
        void backup(List<TSql.Tok> st, int token) throws SQLException {
            String file = null;
            for (TSql.Tok k : st) if (k.kind == 's' && file == null && k.text.length() > 1) file = k.text.substring(k.text.indexOf('\'') + 1, k.text.length() - 1).replace("''", "'").replace('\\', '/');
            String lit = "'" + String.valueOf(file).replace("'", "''") + "'";
            if (st.get(0).is("BACKUP")) {
                String s = schema(st.get(2).name());
                if (s == null) throw new SQLException("Database '" + st.get(2).name() + "' does not exist.", "MSSQL", 911);
                h2("SCRIPT NOSETTINGS TO " + lit + " CHARSET 'UTF-8' SCHEMA " + quote(s));
                done(token, MORE, 0, 0);
                return;
            }
            String script;
            try { script = file == null ? "" : Files.readString(Paths.get(file)); } catch (IOException e) {
                throw new SQLException("Cannot open backup device '" + file + "'. Operating system error 2(The system cannot find the file specified.).", "MSSQL", 3201);
            }
            Matcher m = Pattern.compile("CREATE SCHEMA IF NOT EXISTS \"((?:[^\"]|\"\")*)\"").matcher(script);
            String name = m.find() ? m.group(1).replace("\"\"", "\"") : "";
            if (st.get(1).is("FILELISTONLY")) {
                try (PreparedStatement p = db.prepareStatement("SELECT CAST(? AS VARCHAR(128)) AS LogicalName, CAST(? AS VARCHAR(260)) AS PhysicalName, "
                        + "CAST(? AS VARCHAR(1)) AS Type UNION ALL SELECT ?, ?, ?")) {
                    Object[] v = {name, name + ".mdf", "D", name + "_log", name + "_log.ldf", "L"};
                    for (int i = 0; i < v.length; i++) p.setObject(i + 1, v[i]);
                    try (ResultSet rs = p.executeQuery()) { result(rs, token); }
                }
                return;
            }
            String old = schema(name);
            if (old != null) h2("DROP SCHEMA " + quote(old) + " CASCADE");
            h2("RUNSCRIPT FROM " + lit + " CHARSET 'UTF-8'");
            done(token, MORE, 0, 0);
        }

        List<Col> columns(ResultSetMetaData md) throws SQLException {
            List<Col> cols = new ArrayList<>();
            List<String> tables = new ArrayList<>();
            for (int i = 1; i <= md.getColumnCount(); i++) {
                Col c = new Col();
                c.name = md.getColumnLabel(i);
                c.schema = md.getSchemaName(i);
                c.table = md.getTableName(i);
                c.base = md.getColumnName(i);
                c.identity = md.isAutoIncrement(i);
                c.prec = md.getPrecision(i);
                c.scale = md.getScale(i);
                // H2 sums and averages floats as DECFLOAT (scale 0 in its metadata): SQL Server gives float
                switch (md.getColumnTypeName(i).equals("DECFLOAT") ? Types.DOUBLE : md.getColumnType(i)) {
                    case Types.SMALLINT: c.kind = 'i'; c.size = 2; break;
                    case Types.INTEGER: c.kind = 'i'; c.size = 4; break;
                    case Types.BIGINT: c.kind = 'i'; c.size = c.table == null || c.table.isEmpty() ? 4 : 8; break; // COUNT, LEN ... are int in SQL Server
                    case Types.BOOLEAN: case Types.BIT: case Types.TINYINT: c.kind = 'b'; c.size = 1; break; // see TSql
                    case Types.DECIMAL: case Types.NUMERIC:
                        c.kind = 'd';
                        if (c.prec > 38 || c.prec <= 0) { c.prec = 38; c.scale = Math.min(c.scale, 12); }
                        c.scale = Math.max(0, Math.min(c.scale, c.prec));
                        break;
                    case Types.REAL: c.kind = 'f'; c.size = 4; break;
                    case Types.FLOAT: case Types.DOUBLE: c.kind = 'f'; c.size = 8; break;
                    case Types.DATE: case Types.TIME: case Types.TIMESTAMP: case Types.TIMESTAMP_WITH_TIMEZONE: c.kind = 't'; break;
                    case Types.BINARY: case Types.VARBINARY: case Types.LONGVARBINARY: case Types.BLOB:
                        c.kind = 'x'; c.max = c.prec <= 0 || c.prec > 8000; c.size = c.max ? 0xffff : c.prec; break;
                    default: c.kind = 's'; c.max = c.prec <= 0 || c.prec > 4000; c.size = c.max ? 0xffff : c.prec * 2;
                }
                if (c.table != null && !c.table.isEmpty()) {
                    String tk = c.schema + "." + c.table;
                    if (!tables.contains(tk)) tables.add(tk);
                    if (browse && !keys.containsKey(tk)) {
                        Set<String> k = new HashSet<>();
                        try (ResultSet rs = db.getMetaData().getPrimaryKeys(null, c.schema, c.table)) {
                            while (rs.next()) k.add(rs.getString("COLUMN_NAME"));
                        }
                        keys.put(tk, k);
                    }
                    c.key = browse && keys.get(tk).contains(c.base);
                }
                cols.add(c);
            }
            o.b(0x81);
            o.u16(cols.size());
            for (Col c : cols) {
                o.u32(0);
                // every column is sent as nullable: SqlClient reads NOT NULL int/bit/float/datetime columns as
                // fixed-length values, and H2 may call a column of an outer join NOT NULL
                o.u16(1 | (c.table == null || c.table.isEmpty() ? 0 : 8) | (c.identity ? 0x10 : 0));
                switch (c.kind) {
                    case 'i': o.b(0x26); o.b(c.size); break;
                    case 'b': o.b(0x68); o.b(1); break;
                    case 'd': o.b(0x6a); o.b(17); o.b(c.prec); o.b(c.scale); break;
                    case 'f': o.b(0x6d); o.b(c.size); break;
                    case 't': o.b(0x6f); o.b(8); break;
                    case 'x': o.b(0xa5); o.u16(c.size); break;
                    default: o.b(0xe7); o.u16(Math.max(2, c.size)); o.bytes(COLLATION);
                }
                o.bv(c.name);
            }
            if (browse) { // base table and key columns, for SqlCommandBuilder (CommandBehavior.KeyInfo)
                o.b(0xa4);
                int m = o.mark();
                for (String tk : tables) {
                    String[] p = tk.split("\\.", 2);
                    if (p[0].equals(curDb)) { o.b(1); o.usv(p[1]); } else { o.b(2); o.usv(p[0]); o.usv(p[1]); }
                }
                o.end(m);
                o.b(0xa5);
                m = o.mark();
                for (int i = 0; i < cols.size(); i++) {
                    Col c = cols.get(i);
                    int tn = c.table == null || c.table.isEmpty() ? 0 : tables.indexOf(c.schema + "." + c.table) + 1;
                    boolean diff = tn > 0 && !c.base.equals(c.name);
                    o.b(i + 1); o.b(tn); o.b((tn == 0 ? 4 : 0) | (c.key ? 8 : 0) | (diff ? 0x20 : 0));
                    if (diff) o.bv(c.base);
                }
                o.end(m);
            }
            return cols;
        }

        void result(ResultSet rs, int token) throws SQLException {
            List<Col> cols = columns(rs.getMetaData());
            long rows = 0;
            while (rs.next()) {
                rows++;
                o.b(0xd1);
                for (int i = 1; i <= cols.size(); i++) {
                    Col c = cols.get(i - 1);
                    switch (c.kind) {
                        case 'i': { long v = rs.getLong(i); if (rs.wasNull()) o.b(0); else { o.b(c.size); for (int k = 0; k < c.size; k++) o.b((int) (v >> 8 * k)); } break; }
                        case 'b': { boolean v = rs.getBoolean(i); if (rs.wasNull()) o.b(0); else { o.b(1); o.b(v ? 1 : 0); } break; }
                        case 'f': {
                            double v = rs.getDouble(i);
                            if (rs.wasNull()) o.b(0);
                            else if (c.size == 4) { o.b(4); o.u32(Float.floatToIntBits((float) v)); }
                            else { o.b(8); o.u64(Double.doubleToLongBits(v)); }
                            break;
                        }
                        case 'd': {
                            BigDecimal v = rs.getBigDecimal(i);
                            if (v == null) { o.b(0); break; }
                            BigInteger u = v.setScale(c.scale, RoundingMode.HALF_UP).unscaledValue();
                            byte[] be = u.abs().toByteArray();
                            o.b(17); o.b(u.signum() < 0 ? 0 : 1);
                            for (int k = 0; k < 16; k++) o.b(k < be.length ? be[be.length - 1 - k] : 0);
                            break;
                        }
                        case 't': {
                            Timestamp ts = rs.getTimestamp(i);
                            if (ts == null) { o.b(0); break; }
                            LocalDateTime t = ts.toLocalDateTime();
                            long days = Duration.between(BASE.atStartOfDay(), t.toLocalDate().atStartOfDay()).toDays();
                            long ticks = Math.round(t.toLocalTime().toNanoOfDay() * 3 / 1e7);
                            if (ticks >= 25920000) { days++; ticks = 0; }
                            o.b(8); o.u32(days); o.u32(ticks);
                            break;
                        }
                        default: {
                            byte[] v = c.kind == 'x' ? rs.getBytes(i) : null;
                            if (c.kind != 'x') { String s = rs.getString(i); v = s == null ? null : s.getBytes(StandardCharsets.UTF_16LE); }
                            if (!c.max) { if (v == null) o.u16(0xffff); else { o.u16(v.length); o.bytes(v); } }
                            else if (v == null) o.u64(-1L);
                            else { o.u64(v.length); if (v.length > 0) { o.u32(v.length); o.bytes(v); } o.u32(0); }
                        }
                    }
                }
            }
            done(token, MORE | COUNT, 0xc1, rows);
        }
    }
}
