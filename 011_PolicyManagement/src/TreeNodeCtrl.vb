''' <summary>
''' Extends TreeNode so that each node in a tree view carries a budget record: year, code, Thai and
''' English names, its own and its parent's IDs, amount, balance, a date range, status, unit, last
''' update and user. Every property just stores or returns its private field, with no validation,
''' conversion or change notification. Amounts, balances and dates are kept as strings, so the code
''' that fills or reads a node must do any parsing or formatting itself. The stored parent ID is
''' separate from the node's place in the tree: setting it does not move the node, and moving the
''' node does not change it.
''' </summary>
Public Class TreeNodeCtrl
    Inherits TreeNode

    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Assigns Text after the implicit parameterless base constructor, giving the same caption as
    ''' the base class's text constructor.
    ''' </summary>
    Public Sub New(text As String)
        Me.Text = text
    End Sub
    Private year As String
    Private budgetCode As String
    Private budgetnameTH As String
    Private budgetnameENG As String
    Private budgetID As String
    ''' <summary>
    ''' Stored only as a value; it is never compared with or derived from the TreeNode Parent
    ''' property.
    ''' </summary>
    Private parentID As String
    ''' <summary>
    ''' An integer, unlike the string budgetID, so it holds 0 until it is assigned.
    ''' </summary>
    Private nodeID As Integer
    ''' <summary>
    ''' Kept as text, so a sum or comparison needs a numeric parse first.
    ''' </summary>
    Private amount As String
    Private balance As String
    ''' <summary>
    ''' Start and end dates are plain strings with no format enforced here.
    ''' </summary>
    Private startDate As String
    Private endDate As String
    ''' <summary>
    ''' An integer with no range check; it stays 0 until assigned.
    ''' </summary>
    Private status As Integer
    Private unitCode As String
    Private unitID As Integer
    Private lastUpdate As String
    Private userID As String

    Public Property _userID() As String
        Get
            Return userID
        End Get
        Set(value As String)
            userID = value
        End Set
    End Property


    Public Property _lastUpdate() As String
        Get
            Return lastUpdate
        End Get
        Set(value As String)
            lastUpdate = value
        End Set
    End Property


    Public Property _unitCode() As String
        Get
            Return unitCode
        End Get
        Set(value As String)
            unitCode = value
        End Set
    End Property


    Public Property _unitID() As Integer
        Get
            Return unitID
        End Get
        Set(value As Integer)
            unitID = value
        End Set
    End Property


    Public Property _budgetCode() As String
        Get
            Return budgetCode
        End Get
        Set(value As String)
            budgetCode = value
        End Set
    End Property


    Public Property _status() As Integer
        Get
            Return status
        End Get
        Set(value As Integer)
            status = value
        End Set
    End Property


    Public Property _startDate() As String
        Get
            Return startDate
        End Get
        Set(value As String)
            startDate = value
        End Set
    End Property


    Public Property _endDate() As String
        Get
            Return endDate
        End Get
        Set(value As String)
            endDate = value
        End Set
    End Property

    Public Property _year() As String
        Get
            Return year
        End Get
        Set(value As String)
            year = value
        End Set
    End Property


    Public Property _budgetnameTH() As String
        Get
            Return budgetnameTH
        End Get
        Set(value As String)
            budgetnameTH = value
        End Set
    End Property


    Public Property _budgetnameENG() As String
        Get
            Return budgetnameENG
        End Get
        Set(value As String)
            budgetnameENG = value
        End Set
    End Property


    Public Property _budgetID() As String
        Get
            Return budgetID
        End Get
        Set(value As String)
            budgetID = value
        End Set
    End Property


    Public Property _parentID() As String
        Get
            Return parentID
        End Get
        Set(value As String)
            parentID = value
        End Set
    End Property


    Public Property _nodeID() As Integer
        Get
            Return nodeID
        End Get
        Set(value As Integer)
            nodeID = value
        End Set
    End Property


    Public Property _amount() As String
        Get
            Return amount
        End Get
        Set(value As String)
            amount = value
        End Set
    End Property

    Public Property _balance() As String
        Get
            Return balance
        End Get
        Set(value As String)
            balance = value
        End Set
    End Property


End Class
