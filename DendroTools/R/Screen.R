# DendroTools: Regression Modeling, screening of predictors.
# Pearson correlation of each predictor with the predictand over the calibration years; the
# predictors whose p-value, rounded to four places, is below criterion pass.
# Reads Regression_RData.txt (Year, predictand, predictors; -99 missing); writes
# Regression_ROutScreen.txt (two header lines, then name, r and p of each predictor) and
# Regression_ROutScreenData.txt (two header lines, the column names, then Year, the predictand
# and the predictors that pass, one row per year).
# Dendro Tools replaces lines 10 to 12 with the calibration years and the criterion.
#
calstartyear<-1901
calendyear<-2000
criterion<-0.1
options(digits=15)
dat<-read.table("Regression_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
cal<-dat[dat[,1]>=calstartyear & dat[,1]<=calendyear,]
cal[cal==-99]<-NA
pass<-c(1,2)
out<-file("Regression_ROutScreen.txt","w")
writeLines(c("Screening of Predictors",""),out)
for (v in 3:ncol(dat)) {
  ct<-cor.test(cal[,v],cal[,2])
  cat(names(dat)[v],ct$estimate,ct$p.value,sep="\n",file=out)
  if (round(ct$p.value,4)<criterion) pass<-c(pass,v)
}
close(out)
out<-file("Regression_ROutScreenData.txt","w")
writeLines(c("Screened Data",""),out)
write.table(dat[,pass],out,sep="\t",quote=FALSE,row.names=FALSE)
close(out)
