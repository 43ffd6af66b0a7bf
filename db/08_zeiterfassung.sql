-- Tables that 028's time recording (F_Zeiterfassung, F_Zeit_Komm_Gehen, c_Lohn) reads and writes: the clock-in and
-- clock-out times of a worker's booking day.
CREATE TABLE ZEIT_KOMM_GEHEN (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ACL INT NULL,
    ID_USERS INT NULL,
    ID_ADR_ARB INT NULL,
    DATUM_BUCHUNG DATETIME NULL,
    KOMMEN DATETIME NULL,
    GEHEN DATETIME NULL,
    DATUM_ANDERUNG DATETIME NULL,
    ID_USERS_ANDERUNG INT NULL
)
