Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

#Region "Properties"

    ' Simply exposes the private member here.
    Public Property UCI_ChosenColor() As Color
        Get
            ' Color is a structure, so callers receive a copy. If nothing was ever assigned, this
            ' returns Color.Empty, and IsEmpty can detect that case.
            Return m_uci_chosencolor
        End Get
        Set(ByVal value As Color)
            ' Stores the value as given, with no validation. It does not repaint
            ' pbSelectedColorChip, so the chip only changes when other code updates it.
            m_uci_chosencolor = value
        End Set
    End Property

    ' Simply exposes the private member here.
    Public Property UCI_OriginalColor() As Color
        Get
            ' Returns the colour saved at the start, which a cancelled pick restores. It reads
            ' Color.Empty if no original colour was ever assigned.
            Return m_uci_originalcolor
        End Get
        Set(ByVal value As Color)
            ' Only the original colour is set here; UCI_ChosenColor is left unchanged. The two
            ' properties are independent, so a caller setting up the picker must assign both.
            m_uci_originalcolor = value
        End Set
    End Property

#End Region

End Class
