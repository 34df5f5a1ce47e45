#!/usr/bin/env bash
# Starts a program under Mono from the run folder run/, which stands in for the Windows drive:
# the code's fixed paths (C:\EasyManage\database\, C:\EasyManage\Notices\, C:\EM) are found there as
# run/C:/EasyManage/... under MONO_IOMAP=all. The first start lays the folder out from what ships
# with the code: the database made from its schema, Export.mdb, the notice templates.
#   ./start.sh easymanage      EasyManage
#   ./start.sh transfer        TransferOldData
set -e
root=$(cd "$(dirname "$0")" && pwd)
run="$root/run"
shipped="$root/001_EasyManagevb"
mkdir -p "$run/C:/EasyManage/database" "$run/C:/EasyManage/Notices" "$run/C:/EM"
for db in EasyManage6 Export; do
  [ -f "$run/C:/EasyManage/database/$db.mdb" ] || sqlite3 "$run/C:/EasyManage/database/$db.mdb" < "$shipped/database/$db.sql"
done
cp -n "$shipped/Notices/"* "$run/C:/EasyManage/Notices/"
case "${1:-easymanage}" in
  transfer) project=002_TransferOldData/src/TransferOldData.vbproj exe=002_TransferOldData/src/bin/Debug/net48/TransferOldData.exe ;;
  *)        project=001_EasyManagevb/src/EasyManagevb.vbproj exe=001_EasyManagevb/src/bin/Debug/net48/EasyManagevb.exe ;;
esac
[ -f "$root/$exe" ] || dotnet build "$root/$project" >/dev/null
export MONO_IOMAP=all PATH="$root/stubs:$PATH"
cd "$run"
exec mono "$root/$exe"
