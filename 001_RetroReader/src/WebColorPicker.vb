' Declares the field set of a Windows Forms user control: one panel, one label and 155 picture
' boxes (140 numbered PictureBox001 to PictureBox140, 14 pbPrimary boxes and pbSelectedColorChip),
' plus two Color values and an ArrayList. Because the class is Partial, these fields and the
' constructor and Dispose below belong to the same object as the class's other partial
' declarations. Construction runs the ArrayList field initializer first and then
' InitializeComponent. Disposal releases the component container before handing off to the
' UserControl base.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls directly. WithEvents lets
    ''' methods attach to their events with Handles clauses, and assigning a new instance to the
    ''' field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbPrimary14 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary13 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' As a Friend WithEvents field this is Nothing until something assigns it, so code that reads
    ''' it before the constructor's InitializeComponent call would get Nothing.
    ''' </summary>
    Friend WithEvents lblChosenColor As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered boxes are declared in descending blocks (109 to 140, 073 to 108, 037 to 072,
    ''' 019 to 036, 013 to 018, 007 to 012, then 006 down to 001). Declaration order here has no
    ''' effect on layout or tab order, so a box's place in this list says nothing about where it
    ''' sits on screen.
    ''' </summary>
    Friend WithEvents PictureBox109 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox110 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox111 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox112 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox113 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox114 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox115 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox116 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox117 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox118 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox119 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox120 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox121 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox122 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox123 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox124 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox125 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox126 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox127 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox128 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox129 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox130 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox131 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox132 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox133 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox134 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox135 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox136 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox137 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox138 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox139 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox140 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This block of 36 boxes, 073 through 108, follows the 32-box block 109 through 140 above it.
    ''' Together the seven blocks cover every number from 001 to 140 with no gaps or repeats.
    ''' </summary>
    Friend WithEvents PictureBox073 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox074 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox075 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox076 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox077 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox078 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox079 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox080 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox081 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox082 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox083 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox084 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox085 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox086 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox087 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox088 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox089 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox090 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox091 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox092 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox093 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox094 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox095 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox096 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox097 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox098 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox099 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox100 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox101 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox102 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox103 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox104 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox105 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox106 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox107 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox108 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox037 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox038 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox039 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox040 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox041 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox042 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox043 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox044 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox045 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox046 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox047 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox048 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox049 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox050 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox051 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox052 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox053 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox054 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox055 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox056 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox057 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox058 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox059 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox060 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox061 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox062 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox063 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox064 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox065 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox066 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox067 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox068 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox069 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox070 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox071 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox072 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox019 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox020 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox021 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox022 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox023 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox024 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox025 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox026 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox027 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox028 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox029 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox030 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox031 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox032 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox033 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox034 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox035 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox036 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox013 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox014 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox015 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox016 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox017 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox018 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox007 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox008 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox009 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox010 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox011 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox012 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These six are declared in reverse numeric order, 006 first and 001 last, unlike the
    ''' ascending blocks above them.
    ''' </summary>
    Friend WithEvents PictureBox006 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox005 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox004 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox003 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox002 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox001 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The fourteen pbPrimary fields are split across the list: 13 and 14 near the top, then 12
    ''' down to 01 here. Renaming any of them must keep Handles clauses and designer references in
    ''' step, or those clauses will fail to compile.
    ''' </summary>
    Friend WithEvents pbPrimary12 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary11 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary10 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary09 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary08 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary07 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary06 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary05 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary04 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary03 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary02 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPrimary01 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This single picture box is separate from both the numbered set and the pbPrimary set, and is
    ''' the last control field declared.
    ''' </summary>
    Friend WithEvents pbSelectedColorChip As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Color is a structure, so until it is assigned this field holds the default Color value
    ''' rather than Nothing. Code that compares against it should allow for that unset state.
    ''' </summary>
    Private m_uci_chosencolor As Color
    ''' <summary>
    ''' A second Color field kept apart from m_uci_chosencolor, so the two can hold different values
    ''' at once. Like that field, it holds the default Color until assigned.
    ''' </summary>
    Private m_uci_originalcolor As Color
    ''' <summary>
    ''' The New in the declaration runs as a field initializer, before the constructor body, so the
    ''' list exists even before InitializeComponent runs. ArrayList stores untyped Object entries,
    ''' so readers must cast each item back to whatever type was added.
    ''' </summary>
    Private colordata As New ArrayList

    ''' <summary>
    ''' Constructor called by the designer host and by any code that creates the control. Work that
    ''' touches the WithEvents control fields belongs after the InitializeComponent call, since
    ''' those fields are Nothing until it assigns them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees MyBase.Dispose runs even if disposing the container throws,
        ' so the base control still releases its window handle and child controls.
        Try
            ' disposing is True only on an explicit Dispose call and False from the finalizer
            ' path, where managed objects such as the container must not be touched. The Nothing
            ' check covers the case where no container was ever created for this control.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases every component that was added to it, which
                ' spares this method from disposing each one by hand.
                components.Dispose()
            End If
        Finally
            ' Called last so this control's own resources are released before the base class tears
            ' down the window and its Controls collection. Skipping this call would leave the base
            ' UserControl's resources to the finalizer.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
