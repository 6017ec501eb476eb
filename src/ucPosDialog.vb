' Shows and edits the X and Y coordinates of the assigned Item, which is read and written as a
' TORTERIOPoint. The host sets Item and then calls QueryCoordinates to fill the text boxes.
' Applying writes both values back and raises RefreshDWF; cancelling only raises ClosePosition.
Imports TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects


Public Class ucPosDialog

#Region " Variablen "

    Private m_Item As ISHGBase

#End Region

#Region " Eigenschaften "

    Public Event ClosePosition As EventHandler
    Public Event RefreshDWF As EventHandler

    Public Property Item() As ISHGBase
        Get
            Return m_Item
        End Get
        Set(ByVal value As ISHGBase)
            m_Item = value
        End Set
    End Property

#End Region

#Region " Methoden "

    ''' <summary>
    ''' Übergibt die Aktuellen Koordinaten des selektierten Items in die Textboxen
    ''' </summary>
    Public Sub QueryCoordinates()
        If Not m_Item Is Nothing Then
            ' The assigned Item must be a TORTERIOPoint, because this cast and the casts on apply
            ' need it.
            txtX.Text = CStr(CType(m_Item, TORTERIO.TORTERIOGeometrics.TORTERIOPoint).X)
            txtY.Text = CStr(CType(m_Item, TORTERIO.TORTERIOGeometrics.TORTERIOPoint).Y)
        End If
    End Sub

#End Region

#Region " Events "

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        RaiseEvent ClosePosition(sender, e)
    End Sub

    Private Sub cmdUebernahme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernahme.Click
        Dim Xtemp, Ytemp As Double

        ' Nothing is written unless both boxes parse with the current culture; for example, "abc"
        ' in either box leaves the point unchanged.
        If Not Double.TryParse(txtX.Text, Xtemp) OrElse Not Double.TryParse(txtY.Text, Ytemp) Then
            MsgBox("Bitte prüfen Sie ihre Koordinateneingaben.", MsgBoxStyle.Exclamation, "Eingaben prüfen...")
            Exit Sub
        End If

        CType(m_Item, TORTERIO.TORTERIOGeometrics.TORTERIOPoint).X = Xtemp
        CType(m_Item, TORTERIO.TORTERIOGeometrics.TORTERIOPoint).Y = Ytemp

        ' The item is deselected while the host redraws through RefreshDWF, then selected again.
        m_Item.DeselectMe()
        RaiseEvent RefreshDWF(sender, e)
        m_Item.SelectMe(False)
    End Sub

#End Region

#Region " Funktionen "


    Private Sub txtY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtX.KeyDown, txtY.KeyDown
        ' Enter in either box applies the input like the button does.
        If e.KeyCode = Keys.Enter Then
            cmdUebernahme.PerformClick()
        End If
    End Sub

#End Region

End Class
