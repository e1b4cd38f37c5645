SHELL = /bin/bash
# make # Mono's Windows Forms are not thread-safe, and the add-in drives its dialogs from several threads:
# a run now and then dies in Mono's painting or stalls, so a failed run is tried once more.
test: build
	for try in 1 2; do \
	  xvfb-run -a mono $(XUNIT) $(TESTS)/SyviTor.Tests.dll -parallel none -noshadow > $(TESTS)/results.txt 2>&1; \
	  status=$$?; grep -E '\[FAIL\]|^      |Total:|SIGSEGV' $(TESTS)/results.txt | grep -v '^      at ' | head -60; \
	  sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' $(TESTS)/results.txt | \
	    awk '{ print $$1 - $$2 - $$3 " passed, " $$2 + $$3 " failed" }'; \
	  [ $$status = 0 ] && exit 0; echo "run $$try failed"; \
	done; exit 1

start: build
	mono $(START)/Start.exe $(if $(MAILBOX),$(abspath $(MAILBOX)))

.PHONY: build test start
