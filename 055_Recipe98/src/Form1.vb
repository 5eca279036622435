Imports System.Reflection

Public Class Form1

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'FÜGEN SIE Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    Private Sub cmdInvoke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvoke.Click

        ' Testet, ob Wert vorhanden
        If txtClassName.Text = "" Then
            MessageBox.Show("Geben Sie einen Klassennamen ein.")
            Exit Sub
        End If

        ' Without an assembly name, only types from this assembly or mscorlib are found; unknown
        ' names give Nothing, not an exception.
        Dim tpe As Type = Type.GetType(txtClassName.Text)

        ' Testet, ob Typ gefunden
        If tpe Is Nothing Then
            MessageBox.Show("Klassenname unbekannt.")
            Exit Sub
        End If

        Try
            ' Erzeugt eine Instanz des Typs
            Dim instance As Object = Activator.CreateInstance(tpe)

            ' Ruft die Methode auf
            Dim res As Object = tpe.InvokeMember(txtMethodName.Text, _
                BindingFlags.InvokeMethod, Nothing, instance, New Object() {})

            ' Gibt das Ergebnis aus
            If Not res Is Nothing Then
                ' When the method returns Nothing, the previous result stays displayed.
                txtResult.Text = res.ToString
            End If

        Catch exc As Exception
            ' Errors thrown inside the invoked method arrive wrapped in a
            ' TargetInvocationException.
            MessageBox.Show(exc.ToString)
        End Try

    End Sub

End Class
