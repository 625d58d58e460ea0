-- The supervisor's data file, in its plainest form: every table and column the program reads or
-- writes. Make one with Debian's sqlite3 (README):  sqlite3 /path/gravador.mdb < schema.sql
-- Yes/No columns are bit (they read back as True/False); text compares without case, as in Jet.
CREATE TABLE usuarios (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    nome TEXT COLLATE NOCASE,
    usuario TEXT COLLATE NOCASE,
    senha TEXT COLLATE NOCASE,
    baixar_ligacoes bit,
    configurar bit,
    configurar_pas bit,
    excluir_ligacoes bit,
    listar_contatos bit,
    visualizar_contatos bit,
    visualizar_relatorios bit,
    ramal TEXT COLLATE NOCASE,
    telefone TEXT COLLATE NOCASE
);
CREATE TABLE pas (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Pa INTEGER,
    Nome_pa TEXT COLLATE NOCASE,
    Pode_gravar bit,
    Tipo INTEGER
);
CREATE TABLE config (
    layout TEXT COLLATE NOCASE
);
INSERT INTO config (layout) VALUES ('0');
CREATE TABLE ligacoes (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    importante bit,
    ouvida bit,
    pa_atendimento INTEGER,
    arquivo TEXT COLLATE NOCASE,
    tipo TEXT COLLATE NOCASE,
    data_lig DATETIME,
    hora TEXT COLLATE NOCASE,
    duracao INTEGER,
    ramal TEXT COLLATE NOCASE,
    telefone TEXT COLLATE NOCASE,
    contato TEXT COLLATE NOCASE,
    observacao TEXT COLLATE NOCASE
);
CREATE TABLE contatos (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    nome TEXT COLLATE NOCASE,
    email TEXT COLLATE NOCASE,
    endereco TEXT COLLATE NOCASE,
    fone1 TEXT COLLATE NOCASE,
    fone2 TEXT COLLATE NOCASE,
    fone3 TEXT COLLATE NOCASE,
    fone4 TEXT COLLATE NOCASE,
    observacao TEXT COLLATE NOCASE
);
CREATE TABLE supervisores (
    SupervisorID TEXT COLLATE NOCASE,
    NomeSupervisor TEXT COLLATE NOCASE,
    Porta TEXT COLLATE NOCASE,
    HoraAtualizado TEXT COLLATE NOCASE
);
CREATE TABLE tbAuditoria (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    usuCodigo INTEGER,
    usuLogin TEXT COLLATE NOCASE,
    audOperacao TEXT COLLATE NOCASE,
    audHost TEXT COLLATE NOCASE,
    audIP TEXT COLLATE NOCASE,
    audDataHoraSerial INTEGER
);
CREATE TABLE tbAcRamal (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    idusuario INTEGER REFERENCES usuarios(id),
    ramal TEXT COLLATE NOCASE,
    telefone TEXT COLLATE NOCASE,
    canal TEXT COLLATE NOCASE
);
CREATE TABLE tbEmail (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    idusuario INTEGER REFERENCES usuarios(id),
    email TEXT COLLATE NOCASE,
    senha TEXT COLLATE NOCASE,
    smtp TEXT COLLATE NOCASE
);
