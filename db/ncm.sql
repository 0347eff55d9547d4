-- ncm: the tariff nomenclator. The position is [001] + '.' + [002] + [003] (as the pickers read it), its description
-- [004] to [010] joined; dii, die, dee, te, re, ri and ganancias are the position's duties and refunds in percent
-- (import intra/extra zone, export, statistics fee, refunds extra/intra zone, income tax), read by the NCM report.
CREATE TABLE ncm (
    [001] varchar(10) NOT NULL,
    [002] varchar(10) NOT NULL,
    [003] varchar(10) NOT NULL,
    [004] varchar(254) NOT NULL DEFAULT '',
    [005] varchar(254) NOT NULL DEFAULT '',
    [006] varchar(254) NOT NULL DEFAULT '',
    [007] varchar(254) NOT NULL DEFAULT '',
    [008] varchar(254) NOT NULL DEFAULT '',
    [009] varchar(254) NOT NULL DEFAULT '',
    [010] varchar(254) NOT NULL DEFAULT '',
    dii decimal(9, 2) NULL,
    die decimal(9, 2) NULL,
    dee decimal(9, 2) NULL,
    te decimal(9, 2) NULL,
    re decimal(9, 2) NULL,
    ri decimal(9, 2) NULL,
    ganancias decimal(9, 2) NULL
)
GO
