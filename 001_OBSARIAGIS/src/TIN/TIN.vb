' Shows an ArcGIS catalog dialog limited to TIN datasets and returns the single chosen TIN as a
' full path. Its parent folder and base name are passed back through the ByRef arguments.
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.CatalogUI

Namespace TIN
	Public Module TIN
        ''' <summary>
        ''' Browse for a TIN - returns the full path of the selected TIN
        ''' </summary>
        ''' <param name="sTitle">Dialog title</param>
		Public Function BrowseOpenTIN(sTitle As String, ByRef sFolder As String, ByRef sFCName As String) As String
            Dim pDlg As IGxDialog = New GxDialog()
            Dim pGxFilter As IGxObjectFilterCollection = pDlg
            pGxFilter.AddFilter(New GxFilterTINDatasetsClass(), True)
            ' Both outputs are cleared first, so a cancelled dialog leaves them empty and the
            ' function returns an empty string.
            sFolder = ""
            sFCName = ""
            Dim tinLoc As IEnumGxObject = Nothing
            Dim pTin As IGxObject = Nothing

            pDlg.RememberLocation = True
            pDlg.AllowMultiSelect = False
            pDlg.Title = sTitle
            Try
                If (pDlg.DoModalOpen(0, tinLoc)) Then
                    pTin = tinLoc.Next
                    sFolder = pTin.Parent.FullName
                    sFCName = pTin.BaseName
                    Return pTin.FullName
                End If
            Catch ex As Exception
                ' Failures are rethrown, wrapped with the title and whatever outputs were set so
                ' far.
                Dim pEx As New Exception("Error browsing for TIN", ex)
                pEx.Data.Add("sTitle", sTitle)
                pEx.Data.Add("sFolder", sFolder)
                pEx.Data.Add("sFCName", sFCName)

                Throw pEx
            End Try

            Return String.Empty
        End Function
	End Module

End Namespace
