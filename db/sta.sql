-- Subregimenes: CSTAIMPEXP says whether a subregimen is an import (I) or an export (E).
CREATE TABLE sta (
    id varchar(10) NOT NULL PRIMARY KEY,
    CSTAIMPEXP char(1) NULL
)
GO
INSERT INTO sta (id, CSTAIMPEXP) VALUES ('IC04', 'I')
INSERT INTO sta (id, CSTAIMPEXP) VALUES ('EC01', 'E')
GO
