Imports TORTERIO.PlugInLib
Imports TORTERIO.BLL.DRARALIO

<TORTERIO.PlugInLib.PlugInInfoAttribute("Graphik Toolbox", True, "Graphik Toolbox", False, "", True)> _
Public Class GToolboxMain
    Inherits AbstractPlugInUC

    Private m_ds As TORTERIO.XMLStructure.TORTERIODataSource
    Dim m_ReportWindows As Dictionary(Of Guid, FReports) = New Dictionary(Of Guid, FReports)
    Private m_SecPolicy As Secure.Interface.ISecurityPolicy
    ''' <summary>
    ''' This is the key for the inherited security policy. Renaming it changes which permissions
    ''' apply.
    ''' </summary>
    Public Const ProvidedName As String = "GToolbox"
    Private m_UID As Integer


    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist erforderlich für den Designer.
        InitializeComponent()

        'Die Berechtigungen des Plugins werden abgerufen
        m_SecPolicy = PlugInManager.Instance.SecurityProvider.GetInheritedSecPolicy(ProvidedName)
        m_UID = PlugInManager.Instance.SecurityProvider.CurrentUser.ID

        'Hier kann das verwendete TORTERIODataSource-Objekt festgelegt werden.
        m_ds = TORTERIO.XMLStructure.XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)


        ' InitializeComponent sets DataSource to Nothing, so the data source has to be assigned
        ' after that call or it would be cleared.
        Uc_Selection1.DataSource = m_ds

    End Sub

    Private Sub GToolboxMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Hier kann man z.B. Code zum Initialisieren einfügen. Für eine schnellere Reaktion beim Laden des Reiters
        'empfielt es sich aber, Code für die Initilisierung an der Stelle OnMyFocus() einzufügen.
        'Code, der nur einmal ausgeführt werden soll, z.B. für Initialiserung muss an den Anfang von OnMyFocus
        'in die Routine 'if GuiInitLoad=false' eingefügt werden. Charakteristik von OnMyFocus ist, daß die Routine
        'immer ausgeführt wird, wenn der Focus auf den Reiter wechselt. Das Laden des Reiters wird nur einmal 
        'ausgeführt.
        'muss hier im Load passieren, wegen Aufrufreihenfolge. Wird erst nach Header geladen.
        LoadHeader()
        LoadBerechtigung()
        ' The designer also sets PluginManager to Nothing, so Uc_Selection1 has no plug-in manager
        ' until Load has run.
        Uc_Selection1.PluginManager = PlugInManager

    End Sub

    Private Sub LoadHeader()
        Dim uc_header = New ucHeader
        panTop.Controls.Add(uc_header)
        uc_header.Title = "Graphik Toolbox"
        uc_header.ShowReports = False
        AddHandler uc_header.HelpClicked, AddressOf cmdHelp_Click
        ' Fill makes the header take the whole 60-pixel top panel.
        uc_header.Dock = DockStyle.Fill
    End Sub

    Private Sub LoadBerechtigung()


    End Sub
    ''' <summary>
    ''' This runs on every change of the active document and only rebinds the selection's command
    ''' handlers. m_ds keeps the data source taken in the constructor.
    ''' </summary>
    Public Overrides Sub XMLDocChanged(ByVal CurrXMLDoc As TORTERIO.XMLStructure.XMLDocument.XMLDoc)
        'Hier wird auf den Wechsel des aktiven Dokuments reagiert, z.B. um die NodeReferenzen neu zu deklarieren
        Uc_Selection1.SetCommandEventHandler()

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'die Hilfefunktion wird aufgerufen
        PlugInManager.ShowHelp(Me, "ms-its:hilfesystem.chm::/Brandschutzmanagement.chm::/Brandschutz.htm#BrandUeberschrift")
    End Sub

End Class
