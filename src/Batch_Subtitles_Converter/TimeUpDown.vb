Namespace Batch_Subtitles_Converter
''' <summary>
''' The Adjust Time box: a masked text box for hh:mm:ss.fff, read and set as a TimeCode.
''' </summary>
Public Class TimeUpDown
    Inherits UserControl

    Public ReadOnly MaskedTextBox As New MaskedTextBox With {.Mask = "00:00:00.000", .Width = 92}

    ''' <summary>Kept for the designer; the box gives no video offset.</summary>
    Public Property UseVideoOffset As Boolean

    Public Sub New()
        Controls.Add(MaskedTextBox)
    End Sub

    Public Property TimeCode As Nikse.SubtitleEdit.Core.TimeCode
        Get
            Return Nikse.SubtitleEdit.Core.TimeCode.Parse(MaskedTextBox.Text)
        End Get
        Set(ByVal value As Nikse.SubtitleEdit.Core.TimeCode)
            MaskedTextBox.Text = value.ToString()
        End Set
    End Property
End Class
End Namespace
