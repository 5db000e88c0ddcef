' Gives the form a shared store of card pictures: two back images and fifty-two face images, held
' as plain Image properties that do no loading or checking of their own. Any code can set or read
' them, and a value set through one form instance is seen by all.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Card Objects"
    ''' <summary>
    ''' Shared auto-properties keep one value per type rather than per form object; each holds
    ''' Nothing until assigned, so readers must handle Nothing.
    ''' </summary>
    Public Shared Property redBack As Image
    Public Shared Property blueBack As Image
    ''' <summary>
    ''' Fifty-two properties follow, one per pairing of the prefixes c, d, h and s with thirteen
    ''' suffixes, each suffix appearing once per prefix.
    ''' </summary>
    Public Shared Property ca As Image
    Public Shared Property da As Image
    Public Shared Property ha As Image
    Public Shared Property sa As Image
    Public Shared Property c8 As Image
    Public Shared Property d8 As Image
    Public Shared Property h8 As Image
    Public Shared Property s8 As Image
    Public Shared Property c5 As Image
    Public Shared Property d5 As Image
    Public Shared Property h5 As Image
    Public Shared Property s5 As Image
    Public Shared Property c4 As Image
    Public Shared Property d4 As Image
    Public Shared Property h4 As Image
    Public Shared Property s4 As Image
    Public Shared Property cj As Image
    Public Shared Property dj As Image
    Public Shared Property hj As Image
    Public Shared Property sj As Image
    Public Shared Property ck As Image
    Public Shared Property dk As Image
    Public Shared Property hk As Image
    Public Shared Property sk As Image
    Public Shared Property c9 As Image
    Public Shared Property d9 As Image
    Public Shared Property h9 As Image
    Public Shared Property s9 As Image
    Public Shared Property cq As Image
    Public Shared Property dq As Image
    Public Shared Property hq As Image
    Public Shared Property sq As Image
    Public Shared Property c7 As Image
    Public Shared Property d7 As Image
    Public Shared Property h7 As Image
    Public Shared Property s7 As Image
    Public Shared Property c6 As Image
    Public Shared Property d6 As Image
    Public Shared Property h6 As Image
    Public Shared Property s6 As Image
    Public Shared Property ct As Image
    Public Shared Property dt As Image
    Public Shared Property ht As Image
    Public Shared Property st As Image
    Public Shared Property c3 As Image
    Public Shared Property d3 As Image
    Public Shared Property h3 As Image
    Public Shared Property s3 As Image
    Public Shared Property c2 As Image
    Public Shared Property d2 As Image
    Public Shared Property h2 As Image
    ''' <summary>
    ''' Image is IDisposable, and these setters only store the reference, so disposing a replaced
    ''' image is left to whoever assigns the new one.
    ''' </summary>
    Public Shared Property s2 As Image
#End Region

End Class
