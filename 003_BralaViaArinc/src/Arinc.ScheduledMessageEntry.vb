Partial Public Class Arinc
    ''' <summary>
    ''' Seven Integer fields in this order form each array element that the message-block calls pass
    ''' as an LPArray.
    ''' </summary>
    Public Structure AR_SCHEDULED_MSG_ENTRY_TYPE
        Dim messageIndex As Integer 'unique id for each message; low level API user may assign
        Dim board As Integer 'board number
        Dim channel As Integer 'channel number
        Dim rate As Integer 'rate value for pre-defined definitions; rate value in msec else
        Dim start As Integer 'start time
        Dim txCount As Integer 'number of times a message to be scheduled; zero is infinite, greater than zero is the number of times
        Dim data As Integer 'data
    End Structure
End Class
