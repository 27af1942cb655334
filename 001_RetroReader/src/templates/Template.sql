-- Schema of bin/Template.rrs, the empty library (.rrl) that a new library is copied from.
-- BooksTbl's column order matters: rows are copied by position between libraries and exports
-- (BookID is column 0, BookCategory column 6); the columns after BookOriginalTextFileLocation are
-- those that DorberexFunctions.AddATable adds to libraries of older versions.
CREATE TABLE BooksTbl (
    BookID INTEGER,
    BookTitle TEXT COLLATE NOCASE,
    BookAuthor TEXT COLLATE NOCASE,
    BookComment TEXT COLLATE NOCASE,
    BookFontSize INTEGER,
    BookMarkedAt INTEGER DEFAULT 0,
    BookCategory TEXT COLLATE NOCASE,
    BookOriginalTextFileLocation TEXT COLLATE NOCASE,
    BookPageCount INTEGER,
    BookOriginalPublisher TEXT COLLATE NOCASE,
    BookOriginalPublishYear TEXT COLLATE NOCASE,
    BookCopyrightYear TEXT COLLATE NOCASE,
    BookExtendedRightsDeclaration TEXT COLLATE NOCASE,
    BookAcknowledgements TEXT COLLATE NOCASE,
    BookISBNCode TEXT COLLATE NOCASE,
    BookNormalizedTitle TEXT COLLATE NOCASE,
    BookCountryOfOriginalPublishing TEXT COLLATE NOCASE,
    BookOriginalLanguage TEXT COLLATE NOCASE,
    BookDedication TEXT COLLATE NOCASE,
    BookBackCoverText TEXT COLLATE NOCASE,
    BookJacketText TEXT COLLATE NOCASE,
    BookSourceOrganization TEXT COLLATE NOCASE,
    BookDigitizersName TEXT COLLATE NOCASE,
    BookProofReaderName TEXT COLLATE NOCASE,
    BookEditedFromOriginal BIT NOT NULL DEFAULT 0,
    BookCreationDate DATE,
    BookISBN13Code TEXT COLLATE NOCASE,
    BookFullTitle TEXT COLLATE NOCASE,
    BookAuthorLastName TEXT COLLATE NOCASE,
    BookFullAuthor TEXT COLLATE NOCASE,
    BookFrontCover TEXT COLLATE NOCASE
);
CREATE TABLE PagesTbl (BookID INTEGER, PageNumber INTEGER, PageContent TEXT COLLATE NOCASE);
CREATE INDEX PagesBook ON PagesTbl (BookID, PageNumber);
CREATE TABLE ChapsTbl (BookID INTEGER, ChapID INTEGER, PageNum INTEGER, ChapName TEXT COLLATE NOCASE);
-- CategoryID numbers itself when a row is added without one (frmOrganize adds categories so),
-- as Jet's AutoNumber does: never with the number of a deleted row.
CREATE TABLE CategoriesTbl (CategoryID INTEGER PRIMARY KEY AUTOINCREMENT, CategoryName TEXT COLLATE NOCASE);
CREATE TABLE BooksCategoriesTbl (BookID INTEGER, CategoryID INTEGER, CONSTRAINT pkDually PRIMARY KEY (BookID, CategoryID));
CREATE TABLE LinesTbl (LineNumber INTEGER, LineContent TEXT);
CREATE TABLE FileVersionInfoTbl (Version_ID TEXT);
-- Category 1 is "General", which every book without another category belongs to.
INSERT INTO CategoriesTbl (CategoryID, CategoryName) VALUES (1, 'General');
INSERT INTO FileVersionInfoTbl (Version_ID) VALUES ('2.1.0');
