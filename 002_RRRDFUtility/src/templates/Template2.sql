-- Schema of bin/Template2.rrs, the empty Gutenberg catalog that RdfToAccess copies to PGDB.pgd
-- and fills. Text compares without regard to case, as in Jet. The indexes serve the look-ups
-- RdfToAccess makes for every etext.
CREATE TABLE PGDescriptionTBL (PGLastUpdated DATE, PGUpdateState TEXT COLLATE NOCASE);
CREATE TABLE eTextTBL (
    PG_EtextID TEXT COLLATE NOCASE,
    PG_Title TEXT COLLATE NOCASE,
    PG_Description TEXT COLLATE NOCASE,
    PG_TOC TEXT COLLATE NOCASE,
    PG_Publisher TEXT COLLATE NOCASE,
    PG_Created TEXT COLLATE NOCASE,
    PG_Language TEXT COLLATE NOCASE,
    PG_FriendlyTitle TEXT COLLATE NOCASE,
    PG_Alternative TEXT COLLATE NOCASE,
    PG_Category TEXT COLLATE NOCASE,
    PG_Rights TEXT COLLATE NOCASE
);
CREATE INDEX eTextID ON eTextTBL (PG_EtextID);
CREATE TABLE CreatorTBL (
    PG_CreatorID INTEGER,
    PG_Creator_StoredName TEXT COLLATE NOCASE,
    PG_Creator_LName TEXT COLLATE NOCASE,
    PG_Creator_NormalizedName TEXT COLLATE NOCASE,
    PG_Creator_BirthYear INTEGER,
    PG_Creator_DeathYear INTEGER,
    PG_Creator_ExpandedInitials TEXT COLLATE NOCASE,
    PG_Creator_Title TEXT COLLATE NOCASE
);
CREATE INDEX CreatorName ON CreatorTBL (PG_Creator_StoredName);
CREATE TABLE ContributorTBL (
    PG_ContributorID INTEGER,
    PG_Contributor_StoredName TEXT COLLATE NOCASE,
    PG_Contributor_LName TEXT COLLATE NOCASE,
    PG_Contributor_NormalizedName TEXT COLLATE NOCASE,
    PG_Contributor_Role TEXT COLLATE NOCASE,
    PG_Contributor_BirthYear INTEGER,
    PG_Contributor_DeathYear INTEGER,
    PG_Contributor_ExpandedInitials TEXT COLLATE NOCASE,
    PG_Contributor_Title TEXT COLLATE NOCASE
);
CREATE INDEX ContributorName ON ContributorTBL (PG_Contributor_StoredName);
CREATE TABLE SubjectTBL (PG_SubjectID INTEGER, PG_Subject TEXT COLLATE NOCASE);
CREATE INDEX SubjectName ON SubjectTBL (PG_Subject);
CREATE TABLE CrossCreatorTBL (PG_eTextID TEXT COLLATE NOCASE, PG_CreatorID INTEGER);
CREATE INDEX CrossCreatorText ON CrossCreatorTBL (PG_eTextID);
CREATE TABLE CrossContributorTBL (PG_eTextID TEXT COLLATE NOCASE, PG_ContributorID INTEGER);
CREATE INDEX CrossContributorText ON CrossContributorTBL (PG_eTextID);
CREATE TABLE CrossSubjectTBL (PG_eTextID TEXT COLLATE NOCASE, PG_SubjectID INTEGER);
CREATE INDEX CrossSubjectText ON CrossSubjectTBL (PG_eTextID);
CREATE TABLE FileTBL (
    PG_IsFormOf TEXT COLLATE NOCASE,
    PG_Link TEXT COLLATE NOCASE,
    PG_Modified TEXT COLLATE NOCASE,
    PG_Extension TEXT COLLATE NOCASE,
    PG_IsZipped TEXT COLLATE NOCASE,
    PG_Format TEXT COLLATE NOCASE,
    PG_SubFormat TEXT COLLATE NOCASE,
    PG_Encoding TEXT COLLATE NOCASE,
    PG_FileSize INTEGER
);
CREATE INDEX FileFormOf ON FileTBL (PG_IsFormOf);
