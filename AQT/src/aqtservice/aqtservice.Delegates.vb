Option Strict Off
Option Explicit On

Namespace aqtservice

    ' The handlers of the aqtserv client's Completed events.
    Public Delegate Sub checkCurrentVersionCompletedEventHandler(ByVal sender As Object, ByVal e As checkCurrentVersionCompletedEventArgs)

    ''' <summary>
    ''' Each handler has the same sender-plus-args shape; only the event args type differs, so each
    ''' Completed event gets its own delegate.
    ''' </summary>
    Public Delegate Sub ActivateCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCompletedEventArgs)

    Public Delegate Sub DeActivateCompletedEventHandler(ByVal sender As Object, ByVal e As DeActivateCompletedEventArgs)

    Public Delegate Sub uqtlicCompletedEventHandler(ByVal sender As Object, ByVal e As uqtlicCompletedEventArgs)

    ''' <summary>
    ''' The args class named in each delegate is the one its Completed event raises with.
    ''' </summary>
    Public Delegate Sub aqtuseCompletedEventHandler(ByVal sender As Object, ByVal e As aqtuseCompletedEventArgs)

End Namespace
