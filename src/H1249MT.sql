-- Schema of H1249MT: operator master, store master and the liquor-tax report record.
CREATE TABLE m_tanto (
    kaisya   integer      NOT NULL,
    cd       bigint       NOT NULL,
    name     varchar(40)  NOT NULL,
    level    integer      NOT NULL DEFAULT 0,
    password integer      NOT NULL DEFAULT 0,
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE m_tenpo (
    kaisya integer     NOT NULL,
    cd     integer     NOT NULL,
    name   varchar(40) NOT NULL,
    PRIMARY KEY (kaisya, cd)
);

CREATE TABLE t_syuzei (
    kaisya   integer      NOT NULL,
    cd       integer      NOT NULL,
    zeimu    varchar(40)  NOT NULL DEFAULT '',
    hzip     varchar(20)  NOT NULL DEFAULT '',
    haddr    varchar(100) NOT NULL DEFAULT '',
    hname    varchar(120) NOT NULL DEFAULT '',
    htel     varchar(30)  NOT NULL DEFAULT '',
    uname    varchar(100) NOT NULL DEFAULT '',
    utel     varchar(30)  NOT NULL DEFAULT '',
    ttenpo   varchar(400) NOT NULL DEFAULT '',
    gkubn    integer      NOT NULL DEFAULT 0,
    furigana varchar(80)  NOT NULL DEFAULT '',
    tnmtno   integer      NOT NULL,
    pgmid    varchar(20)  NOT NULL,
    PRIMARY KEY (kaisya, cd)
);
