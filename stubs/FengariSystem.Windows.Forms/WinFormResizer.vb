' Stand-in for WinFormResizer of the outside component FengariSystem.Windows.Forms, which no
' registry serves: only the members that FormEs01.Designer.vb calls.

''' <summary>
''' Moves and sizes the controls of Target in proportion to the size Target had at design time.
''' Docked controls are left to their docking.
''' </summary>
Public Class WinFormResizer
    Inherits Component
    Implements ISupportInitialize

    Private MioTarget As Form
    Private DimensioneProgetto As Drawing.Size
    Private ReadOnly PosizioniProgetto As New Dictionary(Of Control, Drawing.Rectangle)
    Private ReadOnly SfondiEstesi As New Dictionary(Of Control, ExtendedBackgroundProperties)

    Public Property Name As String
    Public Property ReferenceDpi As Integer
    Public Property ReferenceWidth As Integer
    Public Property ReferenceHeight As Integer
    Public Property SaveTargetBounds As Boolean

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property Target As Form
        Get
            Return MioTarget
        End Get
        Set(ByVal value As Form)
            If MioTarget IsNot Nothing Then RemoveHandler MioTarget.Resize, AddressOf Ridimensiona
            MioTarget = value
            If MioTarget IsNot Nothing Then AddHandler MioTarget.Resize, AddressOf Ridimensiona
        End Set
    End Property

    Public Sub SetExtendedBackground(ByVal ctrl As Control, ByVal proprieta As ExtendedBackgroundProperties)
        SfondiEstesi(ctrl) = proprieta
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    ' The designer has set every control by now: their bounds are the design-time layout.
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        DimensioneProgetto = MioTarget.ClientSize
        For Each Ctrl As Control In MioTarget.Controls
            PosizioniProgetto(Ctrl) = Ctrl.Bounds
        Next
    End Sub

    Private Sub Ridimensiona(ByVal sender As Object, ByVal e As EventArgs)
        Dim ScalaX As Double = MioTarget.ClientSize.Width / DimensioneProgetto.Width
        Dim ScalaY As Double = MioTarget.ClientSize.Height / DimensioneProgetto.Height
        For Each Coppia In PosizioniProgetto
            If Coppia.Key.Dock <> DockStyle.None Then Continue For
            Dim R = Coppia.Value
            Coppia.Key.SetBounds(CInt(R.X * ScalaX), CInt(R.Y * ScalaY), CInt(R.Width * ScalaX), CInt(R.Height * ScalaY))
        Next
    End Sub
End Class
