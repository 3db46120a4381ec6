#!/usr/bin/env python3
"""Stand-in for Microsoft SQL Server, which cannot be had here: a small TDS server (Python 3
standard library only) that speaks as much of the protocol as the client programs' SqlClient uses.

- PRELOGIN is answered with "encryption not supported", so the whole session stays plain TCP.
- LOGIN7 opens the database named by Initial Catalog (any login is accepted); an unknown database
  is refused with a login error.
- SQL batches and RPC calls of sp_executesql (parameters int, smallint, bigint, bit, float,
  nvarchar, varchar, datetime) run on SQLite; results come back as rows (integers as int, text as
  nvarchar, DATETIME columns as datetime), row counts, or TDS error tokens.

Each database is an SQLite file in the data folder, made on first start from <Database>.sql beside
this file; names are matched case-insensitively. The SQL goes to SQLite as it comes; only
SELECT @@Identity (the connection's last inserted key) is rewritten. The CYBELIO service stand-in
(cybelio_service.py) is started beside it for the CYBELIOService database.

    python3 sqlserver.py [--host 127.0.0.1] [--port 1433] [--data DIR]
"""
import argparse, datetime, os, re, socket, socketserver, sqlite3, struct, threading

import cybelio_service

HERE = os.path.dirname(os.path.abspath(__file__))
DATABASES = {}  # lower-case name -> SQLite file

sqlite3.register_adapter(datetime.datetime, lambda d: d.isoformat(" "))
sqlite3.register_converter("DATETIME", lambda b: datetime.datetime.fromisoformat(b.decode()))

COLLATION = bytes([0x09, 0x04, 0xD0, 0x00, 0x34])  # Latin1 general, case-insensitive
EPOCH = datetime.datetime(1900, 1, 1)


def connect(path):
    return sqlite3.connect(path, timeout=10, isolation_level=None, check_same_thread=False,
                           detect_types=sqlite3.PARSE_DECLTYPES)


def prepare(data):
    for name in os.listdir(HERE):
        if name.endswith(".sql"):
            path = os.path.join(data, name[:-4] + ".sqlite")
            if not os.path.exists(path):
                with open(os.path.join(HERE, name)) as f:
                    connect(path).executescript(f.read())
            DATABASES[name[:-4].lower()] = path


# ---- encoding -------------------------------------------------------------------------------

def b_varchar(text):
    return bytes([len(text)]) + text.encode("utf-16-le")


def us_varchar(text):
    return struct.pack("<H", len(text)) + text.encode("utf-16-le")


def token(kind, body):
    return bytes([kind]) + struct.pack("<H", len(body)) + body


def envchange(kind, new, old=b"\0"):
    return token(0xE3, bytes([kind]) + new + old)


def done(status=0, curcmd=0, count=0, kind=0xFD):
    return bytes([kind]) + struct.pack("<HHQ", status, curcmd, count)


def error(number, message, severity=16):
    body = struct.pack("<iBB", number, 1, severity) + us_varchar(message) + b_varchar("SQLSTANDIN") + b_varchar("") + struct.pack("<i", 1)
    return token(0xAA, body)


def column_type(values):
    kinds = {type(v) for v in values if v is not None}
    if kinds and kinds <= {int, bool}:
        big = any(not -2**31 <= v < 2**31 for v in values if v is not None)
        return "int8" if big else "int4"
    if kinds == {float} or kinds == {int, float}:
        return "float"
    if kinds == {datetime.datetime}:
        return "datetime"
    return "text"


TYPE_INFO = {"int4": b"\x26\x04", "int8": b"\x26\x08", "float": b"\x6d\x08", "datetime": b"\x6f\x08",
             "text": b"\xe7" + struct.pack("<H", 8000) + COLLATION}


def encode_value(kind, v):
    if kind == "text":
        if v is None:
            return b"\xff\xff"
        s = str(v).encode("utf-16-le")
        return struct.pack("<H", len(s)) + s
    if v is None:
        return b"\0"
    if kind == "int4":
        return b"\x04" + struct.pack("<i", int(v))
    if kind == "int8":
        return b"\x08" + struct.pack("<q", int(v))
    if kind == "float":
        return b"\x08" + struct.pack("<d", float(v))
    delta = v - EPOCH
    ticks = round((delta.seconds + delta.microseconds / 1e6) * 300)
    return b"\x08" + struct.pack("<iI", delta.days, ticks)


def results(cursor, rows):
    kinds = [column_type([r[i] for r in rows]) for i in range(len(cursor.description))]
    out = bytearray(b"\x81" + struct.pack("<H", len(kinds)))
    for kind, col in zip(kinds, cursor.description):
        out += struct.pack("<IH", 0, 1) + TYPE_INFO[kind] + b_varchar(col[0])
    for r in rows:
        out += b"\xd1" + b"".join(encode_value(k, v) for k, v in zip(kinds, r))
    return bytes(out)


# ---- decoding -------------------------------------------------------------------------------

class Reader:
    def __init__(self, data):
        self.data, self.pos = data, 0

    def take(self, n):
        chunk = self.data[self.pos:self.pos + n]
        self.pos += n
        return chunk

    def unpack(self, fmt):
        return struct.unpack(fmt, self.take(struct.calcsize(fmt)))[0]

    def more(self):
        return self.pos < len(self.data)


def skip_all_headers(r):
    r.take(r.unpack("<I") - 4)  # the total length counts its own four bytes


def read_param(r):
    name = r.take(r.unpack("<B") * 2).decode("utf-16-le")
    r.take(1)  # status flags
    kind = r.unpack("<B")
    if kind in (0x26, 0x68, 0x6D, 0x6F):  # INTN, BITN, FLTN, DATETIMN
        r.take(1)
        size = r.unpack("<B")
        raw = r.take(size)
        if size == 0:
            return name, None
        if kind == 0x26:
            return name, int.from_bytes(raw, "little", signed=True)
        if kind == 0x68:
            return name, raw[0]
        if kind == 0x6D:
            return name, struct.unpack("<d" if size == 8 else "<f", raw)[0]
        days, ticks = struct.unpack("<iI", raw)
        return name, EPOCH + datetime.timedelta(days=days, seconds=ticks / 300)
    if kind in (0xE7, 0xA7):  # NVARCHAR, VARCHAR
        maxlen = r.unpack("<H")
        r.take(5)
        codec = "utf-16-le" if kind == 0xE7 else "latin-1"
        if maxlen == 0xFFFF:  # (MAX): partially length-prefixed chunks
            if r.unpack("<Q") == 0xFFFFFFFFFFFFFFFF:
                return name, None
            parts = []
            while True:
                size = r.unpack("<I")
                if size == 0:
                    return name, b"".join(parts).decode(codec)
                parts.append(r.take(size))
        size = r.unpack("<H")
        return name, None if size == 0xFFFF else r.take(size).decode(codec)
    raise ValueError("parameter type 0x%02x is not supported" % kind)


# ---- the server -----------------------------------------------------------------------------

class Session(socketserver.BaseRequestHandler):
    def setup(self):
        self.db = None

    def receive(self):
        kind, payload = None, bytearray()
        while True:
            head = self.read(8)
            if head is None:
                return None, None
            kind, status, length = head[0], head[1], struct.unpack(">H", head[2:4])[0]
            payload += self.read(length - 8) or b""
            if status & 1:
                return kind, bytes(payload)

    def read(self, n):
        data = bytearray()
        while len(data) < n:
            chunk = self.request.recv(n - len(data))
            if not chunk:
                return None
            data += chunk
        return bytes(data)

    def send(self, payload, kind=0x04):
        size = 4096 - 8
        chunks = [payload[i:i + size] for i in range(0, len(payload), size)] or [b""]
        for n, chunk in enumerate(chunks):
            last = n == len(chunks) - 1
            self.request.sendall(struct.pack(">BBHHBB", kind, 1 if last else 0, len(chunk) + 8, 0x33, (n + 1) % 256, 0) + chunk)

    def handle(self):
        while True:
            kind, payload = self.receive()
            if kind is None:
                break
            if kind == 0x12:
                self.send(self.prelogin())
            elif kind == 0x10:
                self.send(self.login(payload))
            elif kind == 0x01:
                r = Reader(payload)
                skip_all_headers(r)
                self.send(self.run(r.take(len(payload)).decode("utf-16-le"), {}, rpc=False))
            elif kind == 0x03:
                self.send(self.rpc(payload))
            elif kind == 0x06:
                self.send(done(0x20))
        if self.db:
            self.db.close()

    def prelogin(self):
        options = [(0, struct.pack(">IH", 0x0F0007D0, 0)), (1, b"\x02"), (2, b"\x00"), (3, b""), (4, b"\x00")]
        offset = len(options) * 5 + 1
        head, body = b"", b""
        for code, value in options:
            head += struct.pack(">BHH", code, offset + len(body), len(value))
            body += value
        return head + b"\xff" + body

    def login(self, payload):
        offset, length = struct.unpack("<HH", payload[68:72])
        name = payload[offset:offset + length * 2].decode("utf-16-le")
        path = DATABASES.get(name.lower())
        if path is None:
            return error(4060, 'Cannot open database "%s" requested by the login. The login failed.' % name, 11) + done(2)
        self.db = connect(path)
        ack = token(0xAD, b"\x01" + bytes([0x74, 0, 0, 4]) + b_varchar("SQL Server stand-in") + bytes([15, 0, 7, 208]))
        return (envchange(1, b_varchar(name), b_varchar("master")) + envchange(7, bytes([5]) + COLLATION)
                + envchange(4, b_varchar("4096"), b_varchar("4096")) + ack + done())

    def rpc(self, payload):
        r = Reader(payload)
        skip_all_headers(r)
        if r.unpack("<H") == 0xFFFF:
            proc = r.unpack("<H")
        else:
            r.pos -= 2
            proc = r.take(r.unpack("<H") * 2).decode("utf-16-le")
        r.take(2)  # option flags
        params = []
        while r.more():
            params.append(read_param(r))
        if proc not in (10, "sp_executesql"):
            return error(2812, "Could not find stored procedure '%s'." % proc) + done(2)
        statement = params[0][1]
        values = {name.lstrip("@"): value for name, value in params[2:]}
        return self.run(statement, values, rpc=True)

    def run(self, sql, values, rpc):
        sql = re.sub(r"@@identity", "last_insert_rowid()", sql, flags=re.IGNORECASE)
        middle, final = (0xFF, 0xFE) if rpc else (0xFD, 0xFD)
        try:
            cursor = self.db.execute(sql, values)
            if cursor.description:
                rows = cursor.fetchall()
                out = results(cursor, rows) + done(0x10, 0xC1, len(rows), middle)
            else:
                verb = sql.strip().split(None, 1)[0].upper()
                out = done(0x10, {"INSERT": 0xC3, "DELETE": 0xC4, "UPDATE": 0xC5}.get(verb, 0), max(cursor.rowcount, 0), middle)
        except (sqlite3.Error, ValueError) as e:
            out = error(50000, str(e)) + done(2, 0, 0, middle)
        if rpc:
            out += b"\x79" + struct.pack("<i", 0) + done(0, 0, 0, final)
        return out


class Server(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True


def main():
    parser = argparse.ArgumentParser(description=__doc__.split("\n")[0])
    parser.add_argument("--host", default="127.0.0.1")
    parser.add_argument("--port", type=int, default=int(os.environ.get("SQLSERVER_PORT", 1433)))
    parser.add_argument("--data", default=os.path.join(HERE, "data"))
    args = parser.parse_args()
    os.makedirs(args.data, exist_ok=True)
    prepare(args.data)
    threading.Thread(target=cybelio_service.work, args=(DATABASES["cybelioservice"],), daemon=True).start()
    with Server((args.host, args.port), Session) as server:
        print("SQL Server stand-in on %s:%d, databases: %s" % (args.host, args.port, ", ".join(sorted(DATABASES))), flush=True)
        server.serve_forever()


if __name__ == "__main__":
    main()
