Imports System.Configuration
Imports System.Xml

Namespace My

    ''' <summary>
    ''' My.Settings are kept in the per-user configuration file that
    ''' ConfigurationManager.OpenExeConfiguration(PerUserRoamingAndLocal) names, the file whose
    ''' read-only flag Anmeldung sets around the save.
    ''' </summary>
    <SettingsProvider(GetType(BenutzerSettingsProvider))>
    Partial Friend NotInheritable Class MySettings
    End Class

    ''' <summary>
    ''' Reads and writes the user-scoped settings in the userSettings section of that file. Mono's
    ''' own provider writes them to a file of its own elsewhere.
    ''' </summary>
    Friend Class BenutzerSettingsProvider
        Inherits SettingsProvider

        ''' <summary>
        ''' Name of the one section under the userSettings group that holds every value this
        ''' provider reads and writes; getAbschnitt looks it up and creates it under this name.
        ''' </summary>
        Private Const Abschnitt As String = "SytaTia.My.MySettings"

        Public Overrides Property ApplicationName As String = "SytaTia"

        Public Overrides Sub Initialize(ByVal name As String, ByVal config As Specialized.NameValueCollection)
            ' The provider registers under its own class name and ignores the name passed in, so
            ' its Name is "BenutzerSettingsProvider" whatever the settings infrastructure
            ' supplies.
            MyBase.Initialize(GetType(BenutzerSettingsProvider).Name, config)
        End Sub

        ''' <summary>
        ''' With anlegen False a missing group or section gives Nothing, so reading never changes
        ''' the configuration; with True both are created in cfg, and they are written only when the
        ''' caller saves cfg.
        ''' </summary>
        Private Shared Function getAbschnitt(ByVal cfg As Configuration, ByVal anlegen As Boolean) As ClientSettingsSection
            Dim gruppe As ConfigurationSectionGroup = cfg.GetSectionGroup("userSettings")
            If gruppe Is Nothing Then
                If Not anlegen Then Return Nothing
                gruppe = New UserSettingsGroup
                cfg.SectionGroups.Add("userSettings", gruppe)
            End If
            Dim einstellungen As ClientSettingsSection = gruppe.Sections.Get(Abschnitt)
            If einstellungen Is Nothing AndAlso anlegen Then
                einstellungen = New ClientSettingsSection
                ' The default, MachineToApplication, does not allow the section in a per-user
                ' file, so a newly created section must allow user-level definition to be saved
                ' into it.
                einstellungen.SectionInformation.AllowExeDefinition = ConfigurationAllowExeDefinition.MachineToLocalUser
                gruppe.Sections.Add(Abschnitt, einstellungen)
            End If
            Return einstellungen
        End Function

        Public Overrides Function GetPropertyValues(ByVal context As SettingsContext, ByVal properties As SettingsPropertyCollection) As SettingsPropertyValueCollection
            ' With the section or file absent, einstellungen stays Nothing and every property
            ' falls back to its default below.
            Dim einstellungen As ClientSettingsSection = getAbschnitt(ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal), False)
            Dim werte As New SettingsPropertyValueCollection
            For Each eigenschaft As SettingsProperty In properties
                Dim wert As New SettingsPropertyValue(eigenschaft)
                Dim element As SettingElement = If(einstellungen Is Nothing, Nothing, einstellungen.Settings.Get(eigenschaft.Name))
                ' A setting with no stored element takes the property's DefaultValue as its
                ' serialized text. A stored one takes the inner text of its value element, and the
                ' value is deserialized from that string later.
                wert.SerializedValue = If(element Is Nothing, eigenschaft.DefaultValue, element.Value.ValueXml.InnerText)
                ' Values just read count as unchanged, so saving after a plain load finds nothing
                ' dirty and returns early in SetPropertyValues.
                wert.IsDirty = False
                werte.Add(wert)
            Next
            Return werte
        End Function

        Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal values As SettingsPropertyValueCollection)
            ' Only changed values are written, so an unchanged save leaves the file alone.
            If Not values.Cast(Of SettingsPropertyValue).Any(Function(w) w.IsDirty) Then Return
            Dim cfg As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
            Dim einstellungen As ClientSettingsSection = getAbschnitt(cfg, True)
            For Each wert As SettingsPropertyValue In values.Cast(Of SettingsPropertyValue).Where(Function(w) w.IsDirty)
                Dim element As New SettingElement(wert.Name, SettingsSerializeAs.String)
                ' The stored value is a "value" element whose inner text is the serialized string,
                ' which is the same shape GetPropertyValues reads back through ValueXml.InnerText.
                element.Value.ValueXml = New XmlDocument().CreateElement("value")
                element.Value.ValueXml.InnerText = wert.SerializedValue
                ' Any older element of the same name is removed first, so each setting appears
                ' once and the new value replaces it.
                If einstellungen.Settings.Get(wert.Name) IsNot Nothing Then einstellungen.Settings.Remove(einstellungen.Settings.Get(wert.Name))
                einstellungen.Settings.Add(element)
            Next
            ' Only this point writes the per-user file, and it is reached only when at least one
            ' value was dirty.
            cfg.Save()
        End Sub
    End Class
End Namespace
