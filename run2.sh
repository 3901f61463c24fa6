set -u
ip link set lo up
python3 /tmp/smtptls/exp/fwd.py in /tmp/smtptls/pg.sock & FI=$!
sleep 0.5
export STUB_DIR=/tmp/smtptls/stubs
bash /tmp/smtptls/repo/stubs/Server/start.sh; echo "start rc=$?"
cd /tmp/smtptls/repo/src/bin/Release/net48
mono envia.exe ssl
mono envia.exe plain
ls $STUB_DIR/mail; tail -3 $STUB_DIR/stubserver.out
kill "$(cat $STUB_DIR/stubserver.pid)"; kill $FI
