Partial Public Class BaseForm

    ''' <summary>
    ''' Creates Button1, which derived forms inherit and can handle by name.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

End Class
