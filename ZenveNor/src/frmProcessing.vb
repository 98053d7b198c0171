''' <summary>
''' The busy popup shown while a background worker runs. Callers set BannerText, Show it
''' non-modally, place it, and Close it when the work completes.
''' </summary>
Public Class frmProcessing

    ''' <summary>
    ''' Shown as the caption and the label; it may be changed while the popup is up.
    ''' </summary>
    Public Property BannerText As String
        Get
            Return Me.lblBanner.Text
        End Get
        Set(ByVal value As String)
            Me.lblBanner.Text = value
            Me.Text = value
        End Set
    End Property

End Class
