''' <summary>
''' The new-nation helpers that the other screens call: reading a saved nation's XML, fetching an
''' image from the web and telling the player of an error.
''' </summary>
Module NewNationWizard

    ''' <summary>The text of the first WhichProperty element in the XML file at Loc.</summary>
    Function GetValueFromXML(ByVal WhichProperty As String, ByVal Loc As String) As String
        Dim doc As New Xml.XmlDocument
        doc.Load(Loc)
        Return doc.GetElementsByTagName(WhichProperty)(0).InnerText
    End Function

    ''' <summary>Downloads the image at Url; throws where it cannot be had.</summary>
    Function GetOnlineImage(ByVal Url As String) As Bitmap
        Using client As New Net.WebClient
            Return New Bitmap(New IO.MemoryStream(client.DownloadData(Url)))
        End Using
    End Function

    Sub CritMsg(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Critical)
    End Sub

End Module
