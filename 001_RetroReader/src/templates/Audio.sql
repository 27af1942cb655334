-- Schema of bin/Audio.rrs, the work tables of the audio-book maker (frmConvertToWave): the book's
-- text cut into one chunk per CD, and each chunk cut into tracks.
CREATE TABLE THECDCHUNKSTBL (CD_Chunk_Ordinal INTEGER, CD_Chunk_Content TEXT);
CREATE TABLE THETRACKSTBL (CD_Ordinal INTEGER, CD_Track INTEGER, Track_Cont TEXT);
