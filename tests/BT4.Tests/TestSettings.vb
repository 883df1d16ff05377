' 画面（UI スレッド）とメッセージ ボックスを使うテストが互いに干渉しないよう、並行実行しない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
