''' <summary>
''' Abstract TableLayoutPanel base that keeps a decimal position bounded by Min and Max. Each
''' accepted change to CurrentValue stores the value first, then raises Scrolling with that value
''' and whether it moved up or down.
''' </summary>
Public MustInherit Class POSBaseScroll
    Inherits System.Windows.Forms.TableLayoutPanel

    Public Event Scrolling(ByVal Value As Decimal, ByVal MovingUp As Boolean)

    Private m_Max As Decimal
    Property Max As Decimal
        Get
            Return m_Max
        End Get
        Set(value As Decimal)
            m_Max = value
        End Set
    End Property

    Private m_Min As Decimal
    Property Min As Decimal
        Get
            Return m_Min
        End Get
        Set(ByVal value As Decimal)
            m_Min = value
        End Set
    End Property

    Private m_Value As Decimal
    Property CurrentValue As Decimal
        Get
            Return m_Value
        End Get
        Set(ByVal value As Decimal)
            ' Values outside Min..Max are ignored: nothing is stored and no event fires. With Max
            ' 10, setting 11 leaves the value unchanged.
            If value > Max Then Exit Property
            If value < Min Then Exit Property

            ' Setting the same value again takes the Else branch, so it still raises Scrolling
            ' with MovingUp True.
            If m_Value > value Then
                m_Value = value
                MoveDown()
            Else
                m_Value = value
                MoveUp()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Runs after m_Value is assigned, so handlers receive the new value.
    ''' </summary>
    Protected Sub RaiseScrollingEvent(ByVal isMoveUp As Boolean)
        RaiseEvent Scrolling(CurrentValue, isMoveUp)
    End Sub

    Private Sub MoveUp()
        RaiseScrollingEvent(True)
    End Sub

    Private Sub MoveDown()
        RaiseScrollingEvent(False)
    End Sub
End Class
