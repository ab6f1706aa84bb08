-- Symbol-to-name mapping for the security search (SQLite; opened through the Access driver string).
-- Build: sqlite3 winmd.dat < winmd.sql
CREATE TABLE MAPPING (
    SYMBOL TEXT,
    NAME TEXT
);
