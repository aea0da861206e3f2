-- The sample database ETAIREIA_XYZ.mdb ("company XYZ") that Form1's "ΒΔ από κώδικα" opens,
-- as an SQLite script for the Jet stand-in (stubs/OleDb). The build of ReportGenerator
-- runs it through sqlite3 into the program's output folder, off Windows.
-- Column types are declared as Jet's, so they come back as .NET types: INTEGER -> Int64,
-- TEXT -> String, CURRENCY -> Decimal, DATETIME -> DateTime (stored as 'yyyy-MM-dd'),
-- BIT -> Boolean (stored as 1/0); BLOB (Access's OLE object) -> Byte(), a type the control
-- does not list. ΕΙΔΗ sorts before ΠΕΛΑΤΕΣ, so it is the table first selected.

CREATE TABLE ΠΕΛΑΤΕΣ (
    ID INTEGER PRIMARY KEY,
    ΕΠΩΝΥΜΟ TEXT,
    ΟΝΟΜΑ TEXT,
    ΠΟΛΗ TEXT,
    ΠΑΙΔΙΑ INTEGER,
    ΥΠΟΛΟΙΠΟ CURRENCY,
    ΗΜΕΡΟΜΗΝΙΑ DATETIME,
    ΕΝΕΡΓΟΣ BIT
);

INSERT INTO ΠΕΛΑΤΕΣ VALUES (1, 'Παπαδόπουλος', 'Γιώργος', 'Αθήνα', 2, 1250.50, '2019-03-15', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (2, 'Ιωάννου', 'Μαρία', 'Θεσσαλονίκη', 1, 830.00, '2020-07-01', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (3, 'Κωνσταντίνου', 'Νίκος', 'Πάτρα', 0, 0.00, '2018-11-20', 0);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (4, 'Γεωργίου', 'Ελένη', 'Αθήνα', 3, 2410.75, '2021-01-10', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (5, 'Δημητρίου', 'Κώστας', 'Ηράκλειο', 2, 120.30, '2017-05-05', 0);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (6, 'ΠΑΠΑΝΙΚΟΛΑΟΥ', 'Αγγελική', 'Λάρισα', 1, 560.00, '2022-02-28', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (7, 'Αλεξίου', 'Δημήτρης', 'Βόλος', 4, 3300.00, '2016-09-12', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (8, 'Βασιλείου', 'Σοφία', 'Θεσσαλονίκη', 0, 75.25, '2023-04-18', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (9, 'Νικολάου', 'Ανδρέας', 'Ιωάννινα', 2, 990.90, '2020-12-03', 0);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (10, 'Μιχαηλίδης', 'Κατερίνα', 'Αθήνα', 1, 1875.00, '2019-06-30', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (11, 'Σταματίου', 'Παναγιώτης', 'Χανιά', 3, 430.60, '2021-10-22', 1);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (12, 'Θεοδώρου', 'Ιωάννα', 'Καβάλα', 0, 2600.40, '2018-03-08', 0);
INSERT INTO ΠΕΛΑΤΕΣ VALUES (13, 'Παππάς', 'Στέλιος', 'Πάτρα', 2, 715.00, '2022-08-14', 1);

CREATE TABLE ΕΙΔΗ (
    ID INTEGER PRIMARY KEY,
    ΠΕΡΙΓΡΑΦΗ TEXT,
    ΤΙΜΗ CURRENCY,
    ΑΠΟΘΕΜΑ INTEGER,
    ΔΙΑΘΕΣΙΜΟ BIT,
    ΦΩΤΟΓΡΑΦΙΑ BLOB
);

INSERT INTO ΕΙΔΗ VALUES (1, 'Μολύβι', 0.50, 500, 1, NULL);
INSERT INTO ΕΙΔΗ VALUES (2, 'Τετράδιο', 2.20, 180, 1, NULL);
INSERT INTO ΕΙΔΗ VALUES (3, 'Χαρτί Α4', 4.90, 0, 0, NULL);
INSERT INTO ΕΙΔΗ VALUES (4, 'Στυλό', 1.10, 320, 1, NULL);
INSERT INTO ΕΙΔΗ VALUES (5, 'Φάκελος', 0.80, 45, 1, NULL);

-- The saved query (Access lists it as a view).
CREATE VIEW ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ AS
    SELECT ID, ΕΠΩΝΥΜΟ, ΟΝΟΜΑ, ΥΠΟΛΟΙΠΟ, ΗΜΕΡΟΜΗΝΙΑ FROM ΠΕΛΑΤΕΣ WHERE ΠΟΛΗ = 'Αθήνα';
