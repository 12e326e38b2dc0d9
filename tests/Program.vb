Imports System.Reflection

''' <summary>
''' Tests.exe runs the test of UpdateWindowTests named on its command line; BesideApp starts it.
''' </summary>
Module Program

    Function Main(ByVal args() As String) As Integer
        Try
            GetType(UpdateWindowTests).GetMethod(args(0)).Invoke(New UpdateWindowTests, Nothing)
            Return 0
        Catch ex As TargetInvocationException
            Console.WriteLine(ex.InnerException)
            Return 1
        End Try
    End Function

End Module
