Namespace Windows.Forms
''' <summary>
''' This is a plain container. PopupPanel accepts only this type, besides its own captions, as a
''' child.
''' </summary>
Public Class PopupPanelPage
    Inherits ScrollableControl
    '' Здесь можно пока ничего не добавлять спискок контейнер для компонетн
    '' Можно добавлять события при обработке каких либо действий
End Class
End Namespace
