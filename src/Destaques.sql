-- Storage for the destaques model and files (idempotent).
CREATE TABLE IF NOT EXISTS modelos (
    chave text PRIMARY KEY,
    dados bytea NOT NULL
);

CREATE TABLE IF NOT EXISTS ficheiros (
    chave text PRIMARY KEY,
    dados bytea NOT NULL
);
