''' <summary>
''' Shows a flat, white, borderless control that fills its container and acts as one of a set of
''' selectable siblings. A click clears the border of every ShelfButton under the same parent and
''' then gives itself a one-pixel border, so among those siblings only the last one clicked shows a
''' border. Hovering builds a three-line tooltip from Title and from the start and end call number,
''' unit and copy properties. Those properties are plain string holders that start empty and are
''' read fresh on each hover.
''' </summary>
Public Class ShelfButton

    Public Sub New()

        Me.Dock = DockStyle.Fill
        Me.Cursor = Cursors.Hand
        Me.AutoEllipsis = True
        Me.BackColor = Color.White
        Me.FlatStyle = FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 0
        ' This colour shows only once OnClick raises BorderSize to 1; at size 0 the button draws
        ' no border.
        Me.FlatAppearance.BorderColor = Color.Green

    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)

        ' Uncheck all child.
        If Me.Parent Is Nothing = False Then
            ' The loop also reaches this button itself, which is why its border is set again only
            ' after the loop ends.
            For Each ctl As Object In Me.Parent.Controls
                If TypeOf ctl Is ShelfButton Then
                    Dim currentButton As ShelfButton = DirectCast(ctl, ShelfButton)
                    currentButton.FlatAppearance.BorderSize = 0
                End If
            Next

        End If
        Me.FlatAppearance.BorderSize = 1

    End Sub

    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        MyBase.OnMouseHover(e)

        Dim InitCallNoUnitCopy, EndCallNoUnitCopy As String
        InitCallNoUnitCopy = ""
        EndCallNoUnitCopy = ""

        Dim sb As New System.Text.StringBuilder

        sb.AppendLine(Title)

        InitCallNoUnitCopy = InitCallNo
        ' Unit and copy suffixes are appended only when non-empty; for example, InitCallNo "QA76",
        ' InitUnit "2" and InitCopy "" give "QA76 ล.2".
        If Not InitUnit = "" Then InitCallNoUnitCopy &= " ล." & InitUnit
        If Not InitCopy = "" Then InitCallNoUnitCopy &= " ฉ." & InitCopy
        sb.AppendLine(InitCallNoUnitCopy)

        EndCallNoUnitCopy = EndCallNo
        If Not EndUnit = "" Then EndCallNoUnitCopy &= " ล." & EndUnit
        If Not EndCopy = "" Then EndCallNoUnitCopy &= " ฉ." & EndCopy
        sb.AppendLine(EndCallNoUnitCopy)

        If sb.ToString = "" Then Exit Sub
        ' The text is rebuilt on every hover, so property changes made after an earlier hover
        ' appear the next time.
        ToolTip1.SetToolTip(Me, sb.ToString)
    End Sub

#Region "Parameters"

    Private _Shelf As String = ""
    Private _Title As String = ""
    Private _InitCallNo As String = ""
    Private _InitUnit As String = ""
    Private _InitCopy As String = ""
    Private _EndCallNo As String = ""
    Private _EndUnit As String = ""
    Private _EndCopy As String = ""

    Public Property Shelf() As String
        Get
            Return _Shelf
        End Get
        Set(ByVal Value As String)
            _Shelf = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property

    Public Property InitCallNo() As String
        Get
            Return _InitCallNo
        End Get
        Set(ByVal Value As String)
            _InitCallNo = Value
        End Set
    End Property

    Public Property InitUnit() As String
        Get
            Return _InitUnit
        End Get
        Set(ByVal Value As String)
            _InitUnit = Value
        End Set
    End Property

    Public Property InitCopy() As String
        Get
            Return _InitCopy
        End Get
        Set(ByVal Value As String)
            _InitCopy = Value
        End Set
    End Property

    Public Property EndCallNo() As String
        Get
            Return _EndCallNo
        End Get
        Set(ByVal Value As String)
            _EndCallNo = Value
        End Set
    End Property

    Public Property EndUnit() As String
        Get
            Return _EndUnit
        End Get
        Set(ByVal Value As String)
            _EndUnit = Value
        End Set
    End Property

    Public Property EndCopy() As String
        Get
            Return _EndCopy
        End Get
        Set(ByVal Value As String)
            _EndCopy = Value
        End Set
    End Property

#End Region

End Class
