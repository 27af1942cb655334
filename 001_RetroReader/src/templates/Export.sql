-- Schema of bin/Export.rrs, the one-book export (.rre). Its tables have the library's columns
-- in the library's order (templates/Template.sql), since rows are copied by position. It starts
-- with no categories: the export copies the library's own.
CREATE TABLE BooksTbl (
    BookID INTEGER,
    BookTitle TEXT COLLATE NOCASE,
    BookAuthor TEXT COLLATE NOCASE,
    BookComment TEXT COLLATE NOCASE,
    BookFontSize INTEGER,
    BookMarkedAt INTEGER,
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
CREATE TABLE ChapsTbl (BookID INTEGER, ChapID INTEGER, PageNum INTEGER, ChapName TEXT COLLATE NOCASE);
CREATE TABLE CategoriesTbl (CategoryID INTEGER PRIMARY KEY AUTOINCREMENT, CategoryName TEXT COLLATE NOCASE);
CREATE TABLE BooksCategoriesTbl (BookID INTEGER, CategoryID INTEGER, CONSTRAINT pkDually PRIMARY KEY (BookID, CategoryID));
CREATE TABLE FileVersionInfoTbl (Version_ID TEXT);
INSERT INTO FileVersionInfoTbl (Version_ID) VALUES ('2.1.0');
