'テストは mdlCommon の共有状態と一つのデータベースを使うので、順に実行する
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
