''' <summary>
''' Pairs a message label with a progress bar, passing the label text and the bar's value, minimum
''' and maximum straight through to those child controls. IsProgVisible hides or shows the bar and
''' shrinks or grows the control's height by the bar's height, keeping IsVisible and HiddenBarHeight
''' so repeated sets don't resize twice.
''' </summary>
Public Class UserConMessage

    Private Sub UserCon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Starts True, so the first hide subtracts the bar's height.
    ''' </summary>
    Private IsVisible As Boolean = True
    ''' <summary>
    ''' The bar's height when it was hidden; the anchored bar itself shrinks to 0 with the control.
    ''' </summary>
    Private HiddenBarHeight As Integer
    Public Property labelValue() As String

        Get

            Return Me.LabMsg.Text
        End Get
        Set(ByVal Value As String)
            LabMsg.Text = Value
        End Set
    End Property
    Public Property ProgValue() As Integer
        Get

            Return Me.ProgBar.Value
        End Get
        Set(ByVal Value As Integer)

            ' Must lie within ProgMin to ProgMax, or the ProgressBar throws.
            ProgBar.Value = Value

        End Set
    End Property

    Public Property ProgMax() As Integer
        Get
            Return ProgBar.Maximum
        End Get
        Set(ByVal Value As Integer)
            ProgBar.Maximum = Value
        End Set
    End Property

    Public Property ProgMin() As Integer
        Get
            Return Me.ProgBar.Minimum
        End Get
        Set(ByVal Value As Integer)
            Me.ProgBar.Minimum = Value
        End Set
    End Property

    Public Property IsProgVisible() As Boolean
        Get
            Return IsVisible
        End Get
        Set(ByVal Visible As Boolean)

            If Visible = True Then
                ProgBar.Visible = True
                ' Grows only after a real hide, restoring exactly the height removed.
                If Not IsVisible Then Me.Height += HiddenBarHeight
                IsVisible = True
            Else
                ProgBar.Visible = False
                ' Both statements after Then are conditional; the height is captured before
                ' shrinking, e.g. a 23-pixel bar turns a 60-pixel control into 37, and showing
                ' restores 60.
                If IsVisible Then HiddenBarHeight = ProgBar.Height : Me.Height -= HiddenBarHeight
                IsVisible = False
            End If
        End Set
    End Property

End Class
