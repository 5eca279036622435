Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs once as the form loads, so the list is a snapshot; later changes to variables do not
    ''' appear.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' dim an IDictionary interface  
        Dim objDic As IDictionary
        ' Entries come from a hashtable, so rows appear in no set order.
        Dim lstEntry As DictionaryEntry
        ' call the GetEnvironmentVariables shared method
        ' which returns a DIctionary Object
        ' assign the returned value to objDic
        objDic = Environment.GetEnvironmentVariables()

        ' loop through each of the key value pairs
        ' of the dictionary object.
        For Each lstEntry In objDic

            ' convert each of the keys in the key value
            ' pairs to a string data type.
            Dim item As New ListViewItem(lstEntry.Key.ToString())
            ' add the corresponding value to the variable 
            ' representing next subitem of the ListViewItem object
            item.SubItems.Add(lstEntry.Value.ToString())
            ' finally add the ListViewItem obect to the listview
            listSettings.Items.Add(item)
        Next

    End Sub

End Class
