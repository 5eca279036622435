Imports System.EnterpriseServices

' Das ClientProgamm stellt die Verwendung einer Transaktion
' durch einen Client dar.

'Hinweis: Die Klasse enthält den Attributsatz, sodass  hier die
'Verwendung von Transaktionen nicht
'nachdrücklich erforderlich ist. Durch die Verwendung hier wird
'dokumentiert, dass der Client eine Transaktion verwendet, auch wenn
'die Komponente nicht über Nebenwirkungen verfügt für
'Transaktionsablauf.

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms requires the UI thread to run in a single-threaded COM apartment.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Run blocks until this form closes.
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Code nach dem Aufruf von InitializeComponent hinzu

    End Sub

    Private Sub cmdGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetData.Click

        ' Eine Transaktion, die ausgelöst werden soll im Aufruf einer
        ' Komponente aufrufen
        Dim tx As New TestComponent.TransactionTest()

        ' Any exception from AttemptChanges is caught and shown as an aborted transaction, so
        ' execution always reaches the Dispose call below.
        Try
            'Dieser Aufruf löst eine Transaktion wenn
            'die Transaktionsattribut der Komponente
            ' "Erforderlich" ist
            tx.AttemptChanges()
        Catch
            ' Meldungsfeld und Transaktion Abbruch anzeigen
            MessageBox.Show("Transaktion abgebrochen.")
        End Try
        ' Gehen mit der Transaktion
        tx.Dispose()

    End Sub

End Class
