' Declares the error-event delegate and three serializable structures for parsed feed data:
' RdfFeed carries a description, an error message and the RdfETexts and RdfFiles collections of
' RdfEText and RdfFile records.
Imports Ionic.Zip

Public Delegate Sub RdfReaderErrorEventHandler(ByVal sender As Object, ByVal e As RdfReaderErrorEventArgs)

<Serializable()> _
Public Structure RdfFeed
    Dim PGDescription As String
    ''' <summary>
    ''' Both collection fields start as Nothing in a new RdfFeed and must be assigned before Add is
    ''' called on them.
    ''' </summary>
    Dim PGeText As RdfETexts
    Dim PGFile As RdfFiles
    Dim ErrorMessage As String
End Structure
<Serializable()> _
Public Structure RdfEText
    Dim PGeText As String
    Dim PGPublisher As String
    Dim PGTitle As String
    Dim PGAlternative As String
    Dim PGLanguage As String
    Dim PGTOC As String
    Dim PGDescription As String
    Dim PGContributor As String
    Dim PGCreator As String
    Dim PGCategory As Object
    Dim PGRights As Object
    Dim PGSubject As String
    Dim PGCreated As String
    Dim PGFriendlyTitle As String
End Structure
<Serializable()> _
Public Structure RdfFile
    Dim PGISFormatOf As String
    Dim PGLink As String
    Dim PGModified As String
    Dim PGExtension As String
    Dim PGIsZipped As String
    Dim PGFormat As String
    Dim PGSubFormat As String
    Dim PGEncoding As String
    Dim PGFileSize As String
End Structure
