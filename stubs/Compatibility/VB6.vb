' Stand-in for Microsoft.VisualBasic.Compatibility (VB6 support library), which Mono does not
' ship. It holds only the members MoTe calls, each doing the real work.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' A string of fixed length: Value is padded with spaces or cut to the length.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly _iLength As Integer
        Private _sValue As String

        Public Sub New(ByVal MaxLength As Integer)
            _iLength = MaxLength
            _sValue = New String(" "c, MaxLength)
        End Sub

        Public Property Value As String
            Get
                Return _sValue
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value.Length >= _iLength Then
                    _sValue = value.Substring(0, _iLength)
                Else
                    _sValue = value.PadRight(_iLength)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _sValue
        End Function
    End Class

    ''' <summary>
    ''' Only the style argument is taken, unlike the library's Support.Format, which also takes
    ''' first-day-of-week and first-week-of-year arguments.
    ''' </summary>
    Public Module Support
        ' Item data per list control, by item index.
        Private ReadOnly _itemData As New ConditionalWeakTable(Of ListControl, Dictionary(Of Integer, Integer))

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        Public Function GetItemData(ByVal ctl As ListControl, ByVal Index As Integer) As Integer
            Dim tab As Dictionary(Of Integer, Integer) = Nothing
            Dim iWert As Integer
            If _itemData.TryGetValue(ctl, tab) AndAlso tab.TryGetValue(Index, iWert) Then Return iWert
            Return 0
        End Function

        Public Sub SetItemData(ByVal ctl As ListControl, ByVal Index As Integer, ByVal ItemData As Integer)
            If Index < 0 OrElse Index >= Items(ctl).Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
            _itemData.GetValue(ctl, Function(c) New Dictionary(Of Integer, Integer))(Index) = ItemData
        End Sub

        Public Function GetItemString(ByVal ctl As ListControl, ByVal Index As Integer) As String
            Return ctl.GetItemText(Items(ctl)(Index))
        End Function

        Private Function Items(ByVal ctl As ListControl) As IList
            If TypeOf ctl Is ComboBox Then Return DirectCast(ctl, ComboBox).Items
            Return DirectCast(ctl, ListBox).Items
        End Function
    End Module

End Namespace
