' Builds a fixed in-memory table of numbered folder entries, each pairing a numeric code with a
' display description and a Tip value derived from the code. LoadCSIDLs is the only routine here,
' and it writes into the module-level CSIDLs array, so any code that reads that array relies on
' this routine having run first. Entries are appended one at a time in ascending code order by
' growing the array with ReDim Preserve, which leaves 52 elements at indexes 0 through 51 when it
' finishes.
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Imports System.IO

Partial Module DorberexFunctions


    ''' <summary>
    ''' Fills CSIDLs from scratch on each call. Because n restarts at 0, the first ReDim Preserve
    ''' shrinks any earlier array to one element, and the rest are rewritten in the same order, so a
    ''' second call yields the same 52 entries rather than appending duplicates. Each ReDim Preserve
    ''' allocates a new array and copies the old elements into it, so a reference to CSIDLs taken
    ''' before the call still points at the old array.
    ''' </summary>
    Public Sub LoadCSIDLs()

        ' n is the index of the entry being written. As an Integer local it starts at 0, and after
        ' each entry it is incremented so the next ReDim Preserve raises the upper bound by
        ' exactly one.
        Dim n As Integer

        ' Desktop
        ReDim Preserve CSIDLs(n)
        ' The ReDim Preserve above also works when CSIDLs is still Nothing, creating a one-element
        ' array, so no earlier allocation is needed.
        CSIDLs(n).CSIDL = 0
        CSIDLs(n).Desc = "Desktop"
        ' Tip is always the code plus 10000, so entries with distinct codes get distinct Tip
        ' values between 10000 and 10059; here code 0 gives 10000, and Fonts, code 20, gives 10020
        ' further down.
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        ' Every block except the last ends with this increment; without it the next block would
        ' overwrite this entry instead of adding a new one.
        n = n + 1

        ' internet
        ReDim Preserve CSIDLs(n)
        ' Up to code 14 the index equals the code, so CSIDLs(1) is this Internet entry. Later gaps
        ' break that match, so finding an entry by code needs a search over the CSIDL field rather
        ' than direct indexing.
        CSIDLs(n).CSIDL = 1
        CSIDLs(n).Desc = "Internet"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' programs
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 2
        CSIDLs(n).Desc = "Start Menu Programs"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' control panel
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 3
        CSIDLs(n).Desc = "Controls"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' printers
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 4
        CSIDLs(n).Desc = "Printers"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' personal
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 5
        CSIDLs(n).Desc = "Personal"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' favorites
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 6
        CSIDLs(n).Desc = "Favorites"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' startup
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 7
        CSIDLs(n).Desc = "Startup"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' recent
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 8
        CSIDLs(n).Desc = "Recent Documents"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' sendto
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 9
        CSIDLs(n).Desc = "SendTo"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' recycle bin
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 10
        CSIDLs(n).Desc = "Recycle Bin"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' startmenu
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 11
        CSIDLs(n).Desc = "Start Menu"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' My Documents
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 12
        CSIDLs(n).Desc = "My Documents"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' My Music
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 13
        CSIDLs(n).Desc = "My Music"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' My Video
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 14
        CSIDLs(n).Desc = "My Video"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' desktop
        ReDim Preserve CSIDLs(n)
        ' Code 15 is not in the table, so from here the index no longer equals the code: Desktop
        ' Directory, code 16, lands at index 15.
        CSIDLs(n).CSIDL = 16
        CSIDLs(n).Desc = "Desktop Directory"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' drives
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 17
        CSIDLs(n).Desc = "Drives"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' network
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 18
        CSIDLs(n).Desc = "Network"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' nethood
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 19
        CSIDLs(n).Desc = "NetHood"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' fonts
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 20
        CSIDLs(n).Desc = "Fonts"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' templates
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 21
        CSIDLs(n).Desc = "Templates"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common start menu
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 22
        CSIDLs(n).Desc = "Common Start Menu"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common programs
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 23
        CSIDLs(n).Desc = "Common Start Menu Programs"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common startup
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 24
        CSIDLs(n).Desc = "Common Startup Folder"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common desktopdirectory
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 25
        CSIDLs(n).Desc = "Common Desktop Directory"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' appdata
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 26
        CSIDLs(n).Desc = "Application Data"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' printhood
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 27
        CSIDLs(n).Desc = "PrintHood"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' localappdata
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 28
        CSIDLs(n).Desc = "Local Application Data"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' alternate startup
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 29
        CSIDLs(n).Desc = "AltStartup"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' com alternate startup
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 30
        CSIDLs(n).Desc = "Common Alt Startup Folder"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common favorites
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 31
        CSIDLs(n).Desc = "Common Favorites"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' internet cache
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 32
        CSIDLs(n).Desc = "Internet Cache"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' cookies
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 33
        CSIDLs(n).Desc = "Cookies"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' history
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 34
        CSIDLs(n).Desc = "History"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' common appdata
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 35
        CSIDLs(n).Desc = "Common Application Data"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' windows
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 36
        CSIDLs(n).Desc = "Windows"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' system
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 37
        CSIDLs(n).Desc = "Windows System"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' programfiles
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 38
        CSIDLs(n).Desc = "Program Files"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' mypictures
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 39
        CSIDLs(n).Desc = "My Pictures"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' profile
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 40
        CSIDLs(n).Desc = "User Profile"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' template
        ReDim Preserve CSIDLs(n)
        ' Codes 41 to 44 are skipped, so Common Templates, code 45, sits at index 40, five below
        ' its code.
        CSIDLs(n).CSIDL = 45
        CSIDLs(n).Desc = "Common Templates"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' documents
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 46
        CSIDLs(n).Desc = "Common Documents"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' admintools
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 47
        CSIDLs(n).Desc = "Common Administrative Tools"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' admintools
        ReDim Preserve CSIDLs(n)
        ' The comment above repeats the one on the previous block, but this is a separate entry
        ' with code 48 and its own description.
        CSIDLs(n).CSIDL = 48
        CSIDLs(n).Desc = "Administrative Tools"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' connections
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 49
        CSIDLs(n).Desc = "Connections"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' music
        ReDim Preserve CSIDLs(n)
        ' Codes 50 to 52 are skipped, so Common Music, code 53, is at index 45, and the gap
        ' between code and index grows to eight.
        CSIDLs(n).CSIDL = 53
        CSIDLs(n).Desc = "Common Music"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' pictures
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 54
        CSIDLs(n).Desc = "Common Pictures"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' video
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 55
        CSIDLs(n).Desc = "Common Video"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' resources
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 56
        CSIDLs(n).Desc = "Resources"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' resources localized
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 57
        CSIDLs(n).Desc = "Resources Localized"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1

        ' com oem links
        ReDim Preserve CSIDLs(n)
        CSIDLs(n).CSIDL = 58
        CSIDLs(n).Desc = "Common OEM Apps"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL
        n = n + 1


        ' cd burn area
        ReDim Preserve CSIDLs(n)
        ' This last entry, code 59 at index 51, has no increment after it, so n ends at 51 and the
        ' array holds 52 elements; a new entry appended after this block needs an n = n + 1 before
        ' its ReDim, or it will overwrite this one.
        CSIDLs(n).CSIDL = 59
        CSIDLs(n).Desc = "CD Burn Area"
        CSIDLs(n).Tip = 10000 + CSIDLs(n).CSIDL

    End Sub

End Module
