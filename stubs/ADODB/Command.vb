' Stands in for ADODB.Command, ADODB.Parameters and ADODB.Parameter (ADO): a statement with ? parameters.
Namespace ADODB

    ''' <summary>
    ''' Binds parameter values only by position, and CreateParameter discards Type, Direction and
    ''' Size, which ADO stores on the Parameter.
    ''' </summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Name As String, Type As DataTypeEnum, Direction As ParameterDirectionEnum, Size As Integer, Value As Object) As Parameter
            Return New Parameter With {.Name = Name, .Value = Value}
        End Function

        Public Sub Execute()
            Using cmd = ActiveConnection.Comando(CommandText, Parameters.Elenco.Select(Function(p) p.Value))
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class Parameters
        Friend ReadOnly Elenco As New List(Of Parameter)

        Public Sub Append(Parametro As Parameter)
            Elenco.Add(Parametro)
        End Sub
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

End Namespace
