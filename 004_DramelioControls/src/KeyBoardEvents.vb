''' <summary>
''' Events of the on-screen keyboards (KeyBoard, gKeyBoard).
''' </summary>
Public Delegate Sub ToggleClickedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
''' <summary>
''' Like the toggle handler above, this carries only plain EventArgs. The handlers below pass a
''' KeyBoardButtonClickedEventArgs instead.
''' </summary>
Public Delegate Sub KeyBoardColorChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub ActiveControlChangedEventHandler(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
''' <summary>
''' Key, numeric and function clicks each get their own delegate with the same signature, so a
''' handler can subscribe to one kind of key only.
''' </summary>
Public Delegate Sub KeyClickedEventHandler(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
Public Delegate Sub KeyNumricClickedEventHandler(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
Public Delegate Sub KeyFunctionClickedEventHandler(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
