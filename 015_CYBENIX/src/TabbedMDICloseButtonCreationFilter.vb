Imports System.Drawing
Imports Infragistics.Win.UltraWinTabs

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi


Namespace CYBENIX
''' <summary>
''' Custom <see cref="IUIElementCreationFilter"/> to allow us to modify the behaviors
''' of the UltraTabbedMdiManager's close button.
''' </summary>
Class TabbedMDICloseButtonCreationFilter
    Implements IUIElementCreationFilter

    Private mdiManager As UltraTabbedMdiManager

    Public Sub New(ByVal manager As UltraTabbedMdiManager)
        Me.mdiManager = manager
    End Sub

    ''' <summary>
    ''' The tab and the close button are not drawn with the correct layout by 
    ''' default (i.e if the tab orientation is right the button on the tab 
    ''' appears on the left and vice versa).
    ''' This method will adjust the layout for solid close buttons
    ''' </summary>
    Private Sub SwapChildElementsVertically(ByVal pe As UIElement, ByVal startIndex As Integer)
        Dim currentElement As UIElement = pe.ChildElements(startIndex)
        Dim nextElement As UIElement = pe.ChildElements(startIndex + 1)

        If TypeOf nextElement Is ImageAndTextUIElement.ImageAndTextDependentTextUIElement Then
            Dim textRect As Rectangle
            Dim buttonRect As Rectangle

            Select Case (Me.mdiManager.TabGroupSettings.TabOrientation)
                Case TabOrientation.Default, TabOrientation.TopLeft, TabOrientation.TopRight, TabOrientation.BottomLeft, TabOrientation.BottomRight
                    ' Switch the x & y of the two elements.
                    textRect = New Rectangle(currentElement.Rect.X, nextElement.Rect.Y, nextElement.Rect.Width, nextElement.Rect.Height)
                    ' Example: a button at X=100 with 16 px width and text 60 px wide puts the
                    ' text at X=100 and the button at X=160, right of the text.
                    buttonRect = New Rectangle(currentElement.Rect.X + nextElement.Rect.Width, currentElement.Rect.Y, currentElement.Rect.Width, currentElement.Rect.Height)

                    currentElement.Rect = buttonRect
                    nextElement.Rect = textRect

                    ' Since we are drawing right to left, we need to force the close button to the
                    ' right.
                    CType(pe.ChildElements, ArrayList).Reverse(startIndex, 2)

                Case TabOrientation.LeftTop, TabOrientation.LeftBottom
                    buttonRect = New Rectangle(currentElement.Rect.X, nextElement.Rect.Y, currentElement.Rect.Width, currentElement.Rect.Height)
                    ' The button keeps its X but takes the text's Y; the text moves down by the
                    ' button's height.
                    textRect = New Rectangle(nextElement.Rect.X, nextElement.Rect.Y + currentElement.Rect.Height, nextElement.Rect.Width, nextElement.Rect.Height)

                    currentElement.Rect = buttonRect
                    nextElement.Rect = textRect

                    ' Since we are drawing bottom up, we need to force the close button to the
                    ' bottom.
                    CType(pe.ChildElements, ArrayList).Reverse(startIndex, 2)

                Case TabOrientation.RightTop, TabOrientation.RightBottom
                    textRect = New Rectangle(nextElement.Rect.X, currentElement.Rect.Y, nextElement.Rect.Width, nextElement.Rect.Height)
                    ' The text takes the button's Y, and the button moves down by the text's
                    ' height, below it.
                    buttonRect = New Rectangle(currentElement.Rect.X, currentElement.Rect.Y + nextElement.Rect.Height, currentElement.Rect.Width, currentElement.Rect.Height)

                    currentElement.Rect = buttonRect
                    nextElement.Rect = textRect

                    ' Since we are drawing top down, we need to force the close button to 
                    ' the Top.
                    CType(pe.ChildElements, ArrayList).Reverse(startIndex, 2)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Replaces the close image in a tab with a NewMdiTabCloseButton of the same rectangle.
    ''' Inserting at index 0 lets the swap below find the button first and the text second.
    ''' </summary>
    Public Sub AfterCreateChildElements(ByVal parent As UIElement) Implements IUIElementCreationFilter.AfterCreateChildElements
        If TypeOf parent Is ImageAndTextUIElement.ImageAndTextDependentImageUIElement Then
            Dim imageElement As ImageAndTextUIElement.ImageAndTextDependentImageUIElement = CType(parent, ImageAndTextUIElement.ImageAndTextDependentImageUIElement)
            Dim parentElement As UIElement = imageElement.Parent

            ' We create a NewMdiTabCloseButton inherited from the regular close button
            ' so we can override its click behavior.
            Dim closeButton As NewMdiTabCloseButton = New NewMdiTabCloseButton(parentElement)

            ' Use the same location as the original close button image.
            closeButton.Rect = imageElement.Rect

            ' Remove the original image element.
            parentElement.ChildElements.Remove(imageElement)

            ' And put our close button in its place.
            parentElement.ChildElements.Insert(0, closeButton)

            ' The swap reads index 1, so it needs at least two children.
            If CType(parentElement.ChildElements, ArrayList).Count >= 2 Then
                SwapChildElementsVertically(parentElement, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returning False keeps the default child elements, which AfterCreateChildElements then edits.
    ''' </summary>
    Public Function BeforeCreateChildElements(ByVal parent As UIElement) As Boolean Implements IUIElementCreationFilter.BeforeCreateChildElements
        Return False
    End Function
End Class

''' <summary>
''' Custom TabCloseButtonUIElement that closes the tab directly when its form
''' is not the active one.
''' </summary>
Class NewMdiTabCloseButton
    Inherits TabCloseButtonUIElement

    Public Sub New(ByVal parent As UIElement)
        MyBase.New(parent)
    End Sub

    Protected Overrides Sub OnClick()
        Dim tab As MdiTab = _
            CType(MyBase.GetContext(GetType(MdiTab)), MdiTab)

        If tab.IsFormActive Then
            ' Allow the default MDI child form close behavior...
            '
            MyBase.OnClick()
        Else
            ' Close the tab itself...
            '
            tab.Close()
        End If
    End Sub
End Class
End Namespace
