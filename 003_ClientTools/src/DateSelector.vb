''' <summary>
''' Lets the user pick a date and stores the result in two public fields that callers read after the
''' window closes: OK copies the picker's value and sets the flag, while Cancel clears both.
''' </summary>
Public Class DateSelector

#Region "Public Variables"

    ''' <summary>
    ''' Read DateIsSelected first: after Cancel, DateSelected is Nothing, which is
    ''' DateTime.MinValue.
    ''' </summary>
    Public DateIsSelected As Boolean
    Public DateSelected As DateTime

#End Region

#Region "CancelButton"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DateIsSelected = False
        DateSelected = Nothing
        Me.Close()
    End Sub

#End Region

#Region "OKButton"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DateIsSelected = True
        ' The value is copied before Close, so the caller gets the date shown in the picker at the
        ' moment OK was clicked.
        DateSelected = oDateTimePicker.Value
        Me.Close()
    End Sub

#End Region

End Class
