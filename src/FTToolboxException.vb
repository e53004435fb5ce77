''' <summary>
''' Wird vom Toolbox geworfen, falls bei der Ausführung der Operation ein Fehler auftrat.
''' </summary>
''' <remarks>Die Fehlermeldung kann ausgewertet werden.
''' Fehlerbehandlung ist somit möglich.
''' Diese Exception ist eine Überarbeitung der Originalklasse von FastIO. Anstelle des originalen Softwarebugs wird hier der wahre
''' Fehler zurückgegeben! (Bug im Original: reporterror)
''' </remarks>
Public Class FTToolboxException
    Inherits Exception

    ''' <summary>
    ''' Exception für die Fehlerbehandlung innerhalb der FTToolbox (diese wird nach außen durchgereicht)
    ''' </summary>
    ''' <param name="pv_fehlermeldung">Eine kurze Fehlermeldung für den Programmierer.</param>
    ''' <param name="pv_innereException">Die von .Net generierte Exception, falls ein Fehler auftrat</param>
    ''' <remarks>
    ''' </remarks>
    Friend Sub New(ByVal pv_fehlermeldung As String, ByVal pv_innereException As Exception)
        ' Constructors are Friend, so only this assembly raises this type. The original
        ' exception is kept as InnerException, so its type and stack trace stay visible behind
        ' the short message.
        MyBase.New(pv_fehlermeldung, pv_innereException)
        'Kein weiterer Code notwendig
    End Sub

    ''' <summary>
    ''' Exception löst die FT-Toolbox aus, wenn ein Fehler auftrat.
    ''' </summary>
    ''' <param name="pv_fehlermeldung">Eine kurze Fehlermeldung für den Programmierer.</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal pv_fehlermeldung As String)
        ' For errors with no underlying exception; InnerException stays Nothing.
        MyBase.New(pv_fehlermeldung)
        'Kein weiterer Code notwendig
    End Sub

End Class
