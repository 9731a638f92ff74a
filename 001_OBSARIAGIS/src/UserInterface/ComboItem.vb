' Pairs a numeric ID with a display name. ToString gives the name, so list controls show it while
' code reads ID.
Namespace UserInterface
	Public Class ComboItem
		Private m_sName As String
		Private m_nID As Long

        Public ReadOnly Property ID As Long
            Get
                Return m_nID
            End Get
        End Property

		Public Sub New(nID As Long, sName As String)
			m_nID = nID
			m_sName = sName
		End Sub

		Public Overrides Function ToString() As String
			Return m_sName
		End Function
	End Class
End Namespace
