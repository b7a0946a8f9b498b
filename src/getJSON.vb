Imports Newtonsoft.Json

''' <summary>
''' JSON text for the UDP output.
''' </summary>
Public Module getJSON

    Public Function getJSONObj(data As GeminiInterface.geminiData) As String
        Return JsonConvert.SerializeObject(data)
    End Function

    Public Function ConvertStringToJson(values As Dictionary(Of String, Object)) As String
        Return JsonConvert.SerializeObject(values)
    End Function

End Module
