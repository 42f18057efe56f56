''' <summary>
''' Holds one signature entry, a name plus a Dienstgrad, within an UnterschriftsListe. Entries are
''' built blank, read from an XML node's attributes, or copied from another entry. The property
''' setters trim input, store it only when it differs, notify the parent list, and then ask the
''' parent to revalidate. Validation is delegated to the parent list.
''' </summary>
Public Class Unterschrift
	Inherits ChangeListItem
	Private m_Name As String = ""
	Private m_Dienstgrad As String = ""
       Private m_Parent As UnterschriftsListe

       Public Sub New(ByVal Parent As UnterschriftsListe)
           MyBase.New()
           m_Parent = Parent
       End Sub

       Public Sub New(ByVal Parent As UnterschriftsListe, ByVal Nd As System.Xml.XmlNode)
           MyBase.New()
           m_Parent = Parent
           ' Both attributes must be present: a missing one yields Nothing, and reading its Value
           ' then throws.
           m_Name = Nd.Attributes("Name").Value
           m_Dienstgrad = Nd.Attributes("Dienstgrad").Value
       End Sub

	Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
		Writer.WriteAttributeString("Name", m_Name)
		Writer.WriteAttributeString("Dienstgrad", m_Dienstgrad)
	End Sub

       Public Property Name() As String
           Get
               Return m_Name
           End Get
           Set(ByVal Value As String)
               ' The comparison is against the trimmed value, so changing "Meier" to "Meier "
               ' raises no change and triggers no validation.
               If m_Name <> Value.Trim Then
                   m_Name = Value.Trim()
                   m_Parent.RaiseChanged("Name")
                   ValidateForNewItem()
               End If
           End Set
       End Property

       Public Property Dienstgrad() As String
           Get
               Return m_Dienstgrad
           End Get
           Set(ByVal Value As String)
               If m_Dienstgrad <> Value.Trim Then
                   m_Dienstgrad = Value.Trim()
                   m_Parent.RaiseChanged("Dienstgrad")
                   ValidateForNewItem()
               End If
           End Set
       End Property

       Public Overrides Sub ValidateForNewItem()
           m_Parent.ValidateForNewItem()
       End Sub

       Public Overrides Function IsEmpty() As Boolean
           ' Only the name counts: an entry with a Dienstgrad but a blank name is empty, and the
           ' list skips it when saving.
           If m_Name.Trim = "" Then Return True
           Return False
       End Function

	Public Overrides Function CreateControl() As IEditorControlItem
		Return New UnterschriftEditorItem(Me)
	End Function

       ''' <summary>
       ''' Copies the values but binds the copy to the new parent, so its change notifications go to
       ''' that list.
       ''' </summary>
       Public Sub New(ByVal Parent As UnterschriftsListe, ByVal Original As Unterschrift)
           MyBase.New()
           m_Parent = Parent
           m_Name = Original.Name
           m_Dienstgrad = Original.Dienstgrad
       End Sub
   End Class
