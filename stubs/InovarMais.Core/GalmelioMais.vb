' Stand-in for the maker's shared library, GalmelioMais.Core names: thin layers over the InovarMais.Core ones, plus DeepClone.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization.Formatters.Binary

Namespace GalmelioMais.Core.Web

    Public Class FormBase
        Inherits InovarMais.Core.Web.FormBase
    End Class

    Public Class UserControlBase
        Inherits InovarMais.Core.Web.UserControlBase
    End Class

End Namespace

Namespace GalmelioMais.Core.Web.Style

    Public Class Styler
        Inherits InovarMais.Core.Web.Style.Styler
    End Class

End Namespace

Namespace GalmelioMais.Core.Extensions

    Public Module ObjectExtensions
        <Extension>
        Public Function GetDescription(value As [Enum]) As String
            Return InovarMais.Core.Extensions.GetDescription(value)
        End Function

        <Extension>
        Public Function DeepClone(Of T)(source As T) As T
            Using stream As New MemoryStream()
                Dim formatter As New BinaryFormatter()
                formatter.Serialize(stream, source)
                stream.Position = 0
                Return CType(formatter.Deserialize(stream), T)
            End Using
        End Function
    End Module

End Namespace
