' Defines the delegate signatures and the nested ListItemContributor class, which holds one
' contributor's name variants, role, initials and life years for display in a list. The
' constructor fills every value through the property setters, and toString turns the normalized
' name and the role into the text shown for the item. The properties do no checks, so each value
' read back is exactly what was last assigned.
Imports System
Imports ADODB
Imports Ionic.Zip
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices

Partial Friend Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate signature for a method that takes a Long length, an Integer position and an Integer
    ''' percent, letting a matching method be passed around as a typed callback.
    ''' </summary>
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer)
    ''' <summary>
    ''' Delegate signature for a method told whether an operation was cancelled and the path where
    ''' its result was saved.
    ''' </summary>
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean, ByVal savedlocation As String)

    Partial Public Class ListItemContributor

        ''' <summary>
        ''' Each text field starts as an empty string, so its getter returns "" rather than Nothing
        ''' until a value is assigned.
        ''' </summary>
        Private m_contributorstoredname As String = ""
        Private m_contributornormalizedname As String = ""
        Private m_contributorlastname As String = ""
        Private m_contributorrole As String = ""
        Private m_contributorinitials As String = ""

        ''' <summary>
        ''' Assigns all eight arguments through their property setters in parameter order; no value
        ''' is checked, trimmed or defaulted, so empty names or zero years are stored as given.
        ''' </summary>
        Public Sub New(ByVal contributorid As Integer, ByVal contributorstoredname As String, ByVal contributorlastname As String, ByVal contributornormalizedname As String, ByVal contributorrole As String, ByVal contributorinitials As String, ByVal contributorbirthyear As Integer, ByVal contributordeathyear As Integer)
            Me.ContributorID = contributorid
            Me.ContributorStoredName = contributorstoredname
            Me.ContributorLastName = contributorlastname
            Me.ContributorNormalizedName = contributornormalizedname
            Me.ContributorRole = contributorrole
            Me.ContributorInitials = contributorinitials
            Me.ContributorBirthYear = contributorbirthyear
            Me.ContributorDeathYear = contributordeathyear
        End Sub

        ''' <summary>
        ''' Builds the list text from the normalized name, adding the role only when it is not
        ''' empty; for example "Smith, John" with role "Editor" gives "Smith, John - Editor", and an
        ''' empty or Nothing role gives just "Smith, John", since Visual Basic compares Nothing as
        ''' equal to "".
        ''' </summary>
        Public Overrides Function toString() As String
            If Me.ContributorRole <> "" Then
                Return Me.ContributorNormalizedName & " - " & Me.ContributorRole
            Else
                Return Me.ContributorNormalizedName
            End If
        End Function
        'Contributor's ID number
        Public Property ContributorID() As Integer
            Get
                Return Me.m_contributorid
            End Get
            Set(ByVal value As Integer)
                Me.m_contributorid = value
            End Set
        End Property
        'Individual's Full Name as it appears in the E-Text's  Record 
        Public Property ContributorStoredName() As String
            Get
                Return Me.m_contributorstoredname
            End Get
            Set(ByVal value As String)
                Me.m_contributorstoredname = value
            End Set
        End Property
        'Individual's Normalized Name that will appear on screen in List Views
        Public Property ContributorNormalizedName() As String
            Get
                Return Me.m_contributornormalizedname
            End Get
            Set(ByVal value As String)
                Me.m_contributornormalizedname = value
            End Set
        End Property
        'Individual's Last Name only
        Public Property ContributorLastName() As String
            Get
                Return Me.m_contributorlastname
            End Get
            Set(ByVal value As String)
                Me.m_contributorlastname = value
            End Set
        End Property
        'Individual's Associative Role in the Work they are associated with
        Public Property ContributorRole() As String
            Get
                Return Me.m_contributorrole
            End Get
            Set(ByVal value As String)
                Me.m_contributorrole = value
            End Set
        End Property
        'Individual's Initials 
        Public Property ContributorInitials() As String
            Get
                Return Me.m_contributorinitials
            End Get
            Set(ByVal value As String)
                Me.m_contributorinitials = value
            End Set
        End Property
        'Individual's Birth Year
        Public Property ContributorBirthYear() As Integer
            Get
                ' Stored and returned unchanged, so zero, negative or unknown years pass through
                ' without any range check.
                Return Me.m_birthyear
            End Get
            Set(ByVal value As Integer)
                Me.m_birthyear = value
            End Set
        End Property
        'Individual's Death Year
        Public Property ContributorDeathYear() As Integer
            Get
                ' Like the birth year, stored as given, with no check that it falls after the
                ' birth year.
                Return Me.m_deathyear
            End Get
            Set(ByVal value As Integer)
                Me.m_deathyear = value
            End Set
        End Property
    End Class

End Class
