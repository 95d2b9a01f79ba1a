-- The local test database: one question a row, the right answer first of the four.
CREATE TABLE olletest (
    id INTEGER PRIMARY KEY,
    language TEXT,
    topic TEXT,
    question TEXT,
    answer TEXT,
    wrong1 TEXT,
    wrong2 TEXT,
    wrong3 TEXT
);
