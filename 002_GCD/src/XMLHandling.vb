Imports System.Xml
Imports System.IO
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem

Public Class XMLHandling
    Public _Dataset As DataSet

    Public Shared Sub XMLWriteFIS(ByRef WriteDataset As DataSet)
        Dim writer As New StringWriter()
        ' Writes data only, no schema; ReadXml then fills existing tables or infers them.
        WriteDataset.WriteXml(writer)
        My.Settings.FISLibraryXML = writer.ToString
        My.Settings.Save()
    End Sub
    Public Shared Sub XMLReadFIS(ByRef ReadDataset As DataSet)
        ' Populate a new string with the XML.
        Dim reader As New StringReader(My.Settings.FISLibraryXML)
        ' Clears existing rows first so ReadXml does not append to previous contents.
        ReadDataset.Clear()

        ' Read XML into a new internal DataSet.
        ReadDataset.ReadXml(reader)
    End Sub
End Class
