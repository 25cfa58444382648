''' <summary>
''' The texts of a configuration report: each caption (...Txt) beside its value, by section.
''' </summary>
Public Class clsReportT121
    ''' <summary>
    ''' dsVersione and dsData share one line of the report, with the date at the left and the
    ''' version further to the right.
    ''' </summary>
    Public dsVersione As String
    Public dsTitolo As String
    Public dsData As String
    ''' <summary>
    ''' Each ...Sezione field is a section heading. disegna draws it alone, in bold, with a rule
    ''' under it.
    ''' </summary>
    Public dsInfoSezione As String
    ''' <summary>
    ''' Each ...Txt field is a caption drawn in the left column. The field after it is its value,
    ''' drawn in the right column of the same row.
    ''' </summary>
    Public dsInfoTipoModuloTxt As String
    Public dsInfoTipoModulo As String
    Public dsInfoFWSNTxt As String
    Public dsInfoFWSN As String
    Public dsInfoTagTxt As String
    Public dsInfoTag As String
    Public dsInputSezione As String
    Public dsInputSensoreTxt As String
    Public dsInputSensore As String
    Public dsInputNfiliTxt As String
    Public dsInputNfili As String
    Public dsInputOffsetTxt As String
    Public dsInputOffset As String
    Public dsInputInizioScalaTxt As String
    Public dsInputInizioScala As String
    Public dsInputFineScalaTxt As String
    Public dsInputFineScala As String
    Public dsInputCompensazioneTxt As String
    Public dsInputCompensazione As String
    Public dsInputTestSensoreApertoTxt As String
    Public dsInputTestSensoreAperto As String
    Public dsOutputSezione As String
    Public dsOutputModeTxt As String
    Public dsOutputMode As String
    Public dsOutputFuoriScalaTxt As String
    Public dsOutputFuoriScala As String
    Public dsOutputErroreTxt As String
    Public dsOutputErrore As String
    Public dsOutputFiltroTxt As String
    Public dsOutputFiltro As String
End Class
