''' <summary>
''' Info form that, on load, sets its caption and a no-warranty, free-distribution notice, and
''' passes a fixed address to ApriConIlDesktop when its link is clicked.
''' </summary>
Public Class Finfo1

    Private Sub Finfo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ValviNex - Softworks.example - by Mario Bianchi"
        ' vbCrLf between the three sentences puts each on its own label line.
        Label1.Text = "Il presente software è distribuito in forma gratuita e senza alcuna forma di garanzia." & vbCrLf & _
               "L'autore non si assume alcuna responsabilità per danni derivanti dall'utilizzo di questo software." & vbCrLf & _
               "E' vietata la commercializzazione di questo software come pure è vietata la richiesta di pagamento per la distribuzione."


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The address is hard-coded here, not read from the link's data, so editing the label's
        ' text won't change the target.
        ApriConIlDesktop("http://www.softworks.example")
    End Sub
End Class
