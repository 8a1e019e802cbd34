-- The table tbthai that Form7 lists and edits. start.sh makes c:/dthai97.mdb from this file when it
-- is missing. Form7 inserts without a column list, so the columns stay in this order. STRICT makes
-- SQLite refuse a value that its column's type can't hold, as Access does.
CREATE TABLE tbthai (fid INTEGER PRIMARY KEY, fname TEXT, fsalary INTEGER) STRICT;
