Imports System.Reflection
Imports Basler.TracerX

Public Class ResourceUtilities

#Region "Fields"
    '****************************************************************************
    '*****                Constants and Type Declarations                   *****
    '****************************************************************************

    '****************************************************************************
    '*****                              Fields                              *****
    '****************************************************************************

    ' Create a logger for use in this class
    Private Shared ReadOnly log As Logger = Logger.GetLogger("Basler.Utilities.ResourceUtilities")

#End Region ' Fields

#Region "Methods"
    '****************************************************************************
    '*****                            Methods                               *****
    '****************************************************************************

    ''' <summary>
    ''' Gets the assembly name of the specified assembly.
    ''' </summary>
    ''' <param name="workAssembly">Assembly</param>
    ''' <returns>
    ''' Assembly name in a string. Any ' ' or '-' in the name is replaced with a '_'
    ''' </returns>
    Public Shared Function GetAssemblyName(ByVal workAssembly As Assembly) As String
        Dim Name As String
        Dim nameSplit() As String = workAssembly.ToString().Split(New Char() {","c})

        Name = nameSplit(0)
        Name = Name.Replace(" "c, "_"c)
        Name = Name.Replace("-"c, "_"c)

        log.VerboseFormat("GetAssemblyName = {0}", Name)

        Return Name
    End Function

    ''' <summary>
    ''' Gets an icon that's embedded in the calling assembly (the assembly that contains this code).
    ''' </summary>
    ''' <param name="iconName">Name of the icon.</param>
    ''' <returns>An icon.</returns>
    Public Shared Function GetEmbeddedIcon(ByVal iconName As String) As Icon
        Dim iconAsmName As String
        ' GetCallingAssembly is the assembly whose code called this method, so icons must be
        ' embedded there, not here.
        Dim iconAsm As Assembly = Assembly.GetCallingAssembly
        iconAsmName = GetAssemblyName(iconAsm)
        log.VerboseFormat("GetEmbeddedIcon = {0}.{1}", iconAsmName, iconName)

        ' A missing resource gives Nothing from GetManifestResourceStream, and the Icon
        ' constructor then throws.
        Return New Icon(iconAsm.GetManifestResourceStream(String.Format("{0}.{1}", iconAsmName, iconName)))
    End Function

#End Region ' Methods

End Class
