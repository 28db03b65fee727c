Namespace Player
''' <summary>
''' 前日残・当日残一覧表のマルチテンプレートを定義します。デザイン時編集不可です。
''' </summary>
''' <remarks>
''' テンプレート定義時の注意点
''' <list type="bullet">
''' <item>
''' デザイン時編集不可です。本クラスは、TmpTblGtbtZndkList.Designer.vbの記述の上に成り立っています。
''' デザイン時に直接編集しようとしたり、ソースコードを手動で書き換えたりしないでください。
''' テンプレート定義を変更する際は、別ソース出力のうえ移植してください。
''' </item>
''' </list>
''' </remarks>
Public Partial Class TmpTblGtbtZndkList
    Inherits GrapeCity.Win.MultiRow.Template
End Class
End Namespace
